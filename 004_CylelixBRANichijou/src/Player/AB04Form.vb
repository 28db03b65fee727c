' Shows account subjects in a three-level MultiRow grid and lets the user tick rows and assign one
' tax category to all ticked rows at once. A major row has a blank Kmk_cd, a middle row a blank
' Hj_kmk_cd, and a small row has both codes set. Load binds the major-subject combo and the tax
' combo, then UpdateTblKnjkmkList builds the rows from lists kept in BRASession; each row's Tag
' holds a MultiRowTagInfo with the subject record and an expand/collapse state. Every tick change
' goes through UpdateCheckSettei, which keeps _hasChanged and the save button's Enabled equal to
' "some row is ticked". Save writes the chosen category to each ticked row whose value differs and
' then rebuilds the grid. Closing searches the subject list again into the session and records a
' close kind there.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player

Namespace Player
Public Class AB04Form

#Region "定数"


    ''' <summary>
    ''' Multirowのカラム名を定数化
    ''' </summary>
    ''' <remarks></remarks>
    Const IMC_ICON1 As String = "ImcIcon1"
    ''' <summary>
    ''' IMC_ICON1 holds the major row's plus/minus toggle icon and IMC_ICON2 the middle row's toggle
    ''' (a subject icon on major rows); IMC_ICON3 and IMC_ICON4 carry the folder icon of middle and
    ''' small rows, so the icon column shows each row's level.
    ''' </summary>
    Const IMC_ICON2 As String = "ImcIcon2"
    Const IMC_ICON3 As String = "ImcIcon3"
    Const IMC_ICON4 As String = "ImcIcon4"
    ''' <summary>
    ''' The left label shows a major row's name in 【】 or a middle row's Kmk_cd; the right label
    ''' shows a small row's Hj_kmk_cd, and the builder makes only one of the two visible per row.
    ''' </summary>
    Const LBC_LEFT As String = "LbcLeft"
    Const LBC_RIGHT As String = "LbcRight"
    Const LBC_KMK_MEI As String = "LbcKmkMei"
    Const LBC_ZEIKUBUN As String = "LbcZeikubun"
    ''' <summary>
    ''' Checkbox column that marks a row to receive the category chosen in CmbZeikubun on save; it
    ''' is hidden on major rows, on middle rows whose category cannot be changed and on middle rows
    ''' with Hj_kmk_umu_kbn = 1.
    ''' </summary>
    Const CHC_SETTEI As String = "ChcSettei"
    Const LBC_SETTEI As String = "LbcSettei"

#End Region


#Region "メンバ変数"

    ''' <summary>
    ''' 科目変更をしているのかを判断
    ''' </summary>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private _hasChanged As Boolean = False

    ''' <summary>
    ''' 現在存在し、遷移元画面で選択可能な税区分コードコレクション
    ''' </summary>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2018/05/17 新規作成</para>
    ''' </History>
    Private _available税区分CodeCollection As SortedZeikubunCodeCollection

#Region "ログ設定定数"

    ''' <summary>
    ''' ログ出力用クラスをフィールドに宣言する
    ''' </summary>
    ''' <remarks></remarks>
    ''' <Histroy>
    ''' <para>2016/01/12 新規作成</para>
    ''' </Histroy>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

#End Region

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="available税区分CodeCollection">選択可能な税区分コードコレクション</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)
        ' The collection is stored before InitializeComponent and read later by Load, for the tax
        ' combo, and by UpdateTblKnjkmkList, for each row's tax label, so it must be set by the
        ' time the form loads.
        _available税区分CodeCollection = available税区分CodeCollection
        InitializeComponent()
    End Sub

#End Region

#Region "イベントハンドラー"

    ''' <summary>
    ''' KeyDown  F4　F10　キーのイベント拾う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub AB04Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Space flips the tick of the current row, but only when that row's checkbox is
            ' visible, so major rows and rows with a hidden checkbox ignore the key.
            If e.KeyCode = Keys.Space Then
                If TblKnjkmkList.CurrentRow.Cells(CHC_SETTEI).Visible Then
                    Dim selectColumnIndex As Integer = TblKnjkmkList.CurrentRow.Cells(CHC_SETTEI).CellIndex
                    ' The current cell is moved off the checkbox to the first icon cell and the
                    ' grid reselected before UpdateCheckSettei flips the value and updates
                    ' _hasChanged and the save button.
                    TblKnjkmkList.CurrentCell = TblKnjkmkList.CurrentRow.Cells(IMC_ICON1)
                    TblKnjkmkList.Select()
                    UpdateCheckSettei(TblKnjkmkList.CurrentRow.Index)
                End If
            End If
            Return
        Catch ex As Exception

            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 画面Load時の処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub AB04Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim oAB01fLayer As AB01FLayer 'AB01大科目コードリスト取得用
        Dim KmkjhList As KmkjhList
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The form stays disabled with a wait cursor until the Finally block, so the user
            ' cannot act on the combos or the grid while they are half built.
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False

            Try
                ' If the major-subject list cannot be read, the application exception's message is
                ' shown and the form closes; the outer Finally still re-enables it and restores
                ' the cursor.
                oAB01fLayer = New AB01FLayer()
                KmkjhList = oAB01fLayer.SearchKmkjhList()
            Catch oBRAAppEx As BRAApplicationException
                BRAMsgBox.Show(Me, oBRAAppEx.MessageID, oBRAAppEx.GetMessageArgs)
                Me.Close()
                Exit Sub
            End Try

            'コンボボックスにデータ設定
            Me.CmbKmkMainCd.DisplayMember = "Kmk_mei"
            ' The combo must be bound here, before UpdateTblKnjkmkList runs, because that method
            ' adds the combo's DataSource entries as the grid's major rows; the first entry is
            ' preselected, so an empty list throws and ends in the general handler.
            Me.CmbKmkMainCd.ValueMember = "Kmk_main_cd"
            Me.CmbKmkMainCd.DataSource = KmkjhList.KmkMainCdList
            Me.CmbKmkMainCd.SelectedValue = KmkjhList.KmkMainCdList(0).Kmk_main_cd

            Dim commonPlayer As New NichijouCommonPLayer()
            ' Save treats index 0 of this list as the blank choice and asks ABM006I before using
            ' it; an item whose Value is Nothing leaves the written category as Nothing.
            Dim search税区分ComboBoxList = commonPlayer.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)

            Me.CmbZeikubun.DataSource = search税区分ComboBoxList


            UpdateTblKnjkmkList()


            ' Selecting row 0 assumes the grid has at least one row; the direct SelectionChanged
            ' call below then points the major combo at that row's Kmk_main_cd.
            Me.TblKnjkmkList.Rows(0).Selected = True

            '保存ボタンを無効にする
            Me.BtnEntry.Enabled = False

            'TBLに初期でFocusします
            TblKnjkmkList_SelectionChanged(Nothing, Nothing)
            Me.TblKnjkmkList.Focus()

        Catch ex As BRASystemException

            'システムエラーが発生
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception

            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            ' Re-enabling here also covers the early Exit Sub after a failed read and any
            ' exception, so the form is re-enabled on every path.
            Me.Enabled = True
            'カーソルを戻す
            Me.Cursor = Cursors.Default
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 戻るボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/19 新規作成</para>
    ''' </History>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' _hasChanged means at least one row is still ticked, and only then is the user asked
            ' whether to save; Yes runs the save handler, while No records close kind "2" in the
            ' session.
            If _hasChanged Then
                If BRAMsgBox.Show(Me, "AZM002I", New String() {}) = Windows.Forms.DialogResult.Yes Then

                    'OKをクリックすれば保存ボタンをクリックする
                    Me.BtnEntry.PerformClick(Nothing, Nothing)
                Else

                    BRASession.SetAttribute("NCJ.IF_CloseKbn", "2")

                End If
            End If
            ' Whatever was answered, the subject list for "AB01" is searched again with the four
            ' flags of the session's T000_khnjh record and stored under NCJ.IF_KnjkmkTbl before
            ' the form closes; that record must be in the session or the flag reads throw.
            Dim floer = New NichijouCommonFLayer
            Dim KHNJH = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' 科目管理の検索
            Dim KNJKMK = floer.SearchKnjkmkList(KHNJH.Gysh_kbn, KHNJH.Fdsnchntikng_flg,
                                     KHNJH.Nogykng_flg, KHNJH.Szgenkaksn_flg, "AB01")

            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", KNJKMK)

            '画面を閉じる
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 保存ボタンクリック時の処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub BtnEntry_Click(sender As Object, e As EventArgs) Handles BtnEntry.Click

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '保存ボタンにフォーカスを移す
            Me.BtnEntry.Select()


            Me.Cursor = Cursors.WaitCursor

            Dim commonPlayer As New NichijouCommonPLayer()
            Dim search税区分ComboBoxList = commonPlayer.Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)

            ' The header record is passed only to AB02FLayer.UpdateKnjkmk, for ticked rows with a
            ' blank Hj_kmk_cd.
            Dim rtTbl_Khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '科目管理を取れます
            Dim lstRtTlb_Knjkmk = CType(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            Dim oAB02FLayer As New AB02FLayer

            Dim oAB03fLayer As New AB03FLayer

            ' The current row index and the first displayed row are captured now because
            ' UpdateTblKnjkmkList later clears and rebuilds every row; they are used to restore
            ' selection and scroll position afterwards.
            Dim currentRow As Integer = Me.TblKnjkmkList.CurrentRow.Index
            Dim updateStart As GrapeCity.Win.MultiRow.CellPosition = Me.TblKnjkmkList.FirstDisplayedCellPosition
            Dim updateStartIndex As Integer = updateStart.RowIndex

            ' Declining ABM006I for the blank category ends the save with nothing written, and the
            ' Finally block still resets the cursor.
            If Me.CmbZeikubun.SelectedIndex = 0 Then
                If BRAMsgBox.Show(Me, "ABM006I", New String() {}) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Every row is visited, including rows hidden under a collapsed major or middle row,
            ' so ticked rows are saved whether or not they are shown.
            For i As Integer = 0 To Me.TblKnjkmkList.RowCount - 1
                Dim Section As GrapeCity.Win.MultiRow.Row = Me.TblKnjkmkList.Rows(i)
                Dim Tag As MultiRowTagInfo = Section.Tag
                Dim sZeikubun As Nullable(Of Byte) = Nothing

                ' A combo item whose Value is Nothing leaves sZeikubun as Nothing, which is then
                ' compared and written as "no category".
                Dim chosen = TryCast(Me.CmbZeikubun.SelectedItem, DisplayItem(Of ZeikubunCode))
                If Not IsNothing(chosen.Value) Then
                    sZeikubun = chosen.Value.IDNumber
                End If

                If Convert.ToBoolean(Section.Cells(CHC_SETTEI).Value) Then
                    ' Both sides go through Convert.ToByte, which turns Nothing into 0. So a blank
                    ' choice and a stored category 0 are told apart by checking for Nothing first:
                    ' the row is written when only one side is Nothing or the values differ.
                    If IsNothing(sZeikubun) <> IsNothing(Tag.CurrentKmk.Shhz_kbn) OrElse
                       Convert.ToByte(sZeikubun) <> Convert.ToByte(Tag.CurrentKmk.Shhz_kbn) Then
                        Try
                            ' The in-memory record is updated first, then persisted: a row with a
                            ' blank Hj_kmk_cd goes through AB02FLayer.UpdateKnjkmk with the header
                            ' record, any other row through AB03FLayer.UpdateHjkmk, both with "2".
                            Tag.CurrentKmk.Shhz_kbn = sZeikubun
                            If String.Equals(Tag.CurrentKmk.Hj_kmk_cd, "   ") Then
                                oAB02FLayer.UpdateKnjkmk("2", rtTbl_Khnjh, Tag.CurrentKmk)
                            Else
                                oAB03fLayer.UpdateHjkmk("2", Tag.CurrentKmk)
                            End If
                        Catch oBRAAppEx As BRAApplicationException
                            ' An application error ends the save at that row: the message is shown
                            ' and the form closes without rebuilding the grid or setting the close
                            ' kind.
                            BRAMsgBox.Show(Me, oBRAAppEx.MessageID, oBRAAppEx.GetMessageArgs)
                            Me.Close()
                            Exit Sub
                        End Try
                    End If
                End If

            Next

            ' After a full pass no tick counts as pending, close kind "1" is recorded, the grid is
            ' rebuilt from the session lists and the tax combo returns to its first entry.
            _hasChanged = False

            BRASession.SetAttribute("NCJ.IF_CloseKbn", "1")


            UpdateTblKnjkmkList()

            Me.CmbZeikubun.SelectedIndex = 0

            ' Selection and scroll are restored by row number, so they land on the same records
            ' only if the rebuild yields the same row order; the rebuild also resets every
            ' expand/collapse state.
            Me.TblKnjkmkList.Rows(currentRow).Selected = True
            Me.TblKnjkmkList.FirstDisplayedCellPosition = New GrapeCity.Win.MultiRow.CellPosition(updateStartIndex, 0)

            Me.TblKnjkmkList.Select()

            '保存ボタンを無効にする
            Me.BtnEntry.Enabled = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Cursor = Cursors.Default
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' TblKnjkmkList CellContentClick 加減アイコンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_CellContentClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKnjkmkList.CellContentClick

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Clicks outside a data row, such as on the header, are ignored.
            If e.Scope <> GrapeCity.Win.MultiRow.CellScope.Row Then
                Return
            End If
            ' The clicked row is selected first because the rest of the handler reads the tag and
            ' the icon cells through SelectedRows(0).
            Me.TblKnjkmkList.Rows(e.RowIndex).Selected = True
            '選択行の一番目にあります加減アイコンを押したフラグになります
            Dim selectTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            ' Major-row toggle: RootIconState 2 means expanded (minus icon) and 1 collapsed (plus
            ' icon). Rows after the major are scanned until Kmk_main_cd changes, which works
            ' because the grid is sorted by Kmk_main_cd first, so each major's rows are
            ' contiguous.
            If String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") _
               AndAlso String.Equals(e.CellName, IMC_ICON1) Then
                '展開(大科目加減)
                If selectTag.RootIconState = 2 Then
                    ' Collapsing hides every following row of the same major, middle and small
                    ' alike.
                    selectTag.RootIconState = 1
                    Me.TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON1).Value = My.Resources.icnPlus
                    For rowIt As Integer = e.RowIndex + 1 To Me.TblKnjkmkList.RowCount - 1
                        Dim rootTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(rowIt).Tag, MultiRowTagInfo)
                        Dim currKmk As T002_knjkmk = rootTag.CurrentKmk
                        '同じ大科目以外なら抜ける
                        If Not String.Equals(currKmk.Kmk_main_cd, selectTag.CurrentKmk.Kmk_main_cd) Then
                            Exit For
                        Else
                            Me.TblKnjkmkList.Rows(rowIt).Visible = False
                        End If
                    Next
                    '縮約
                ElseIf selectTag.RootIconState = 1 Then
                    ' Expanding shows every row of the major again and resets any collapsed middle
                    ' row (state 1) to expanded with a minus icon, so no middle row shows a plus
                    ' icon while its small rows are visible.
                    selectTag.RootIconState = 2
                    Me.TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON1).Value = My.Resources.icnMinus
                    For rowIt As Integer = e.RowIndex + 1 To Me.TblKnjkmkList.RowCount - 1
                        Dim localTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(rowIt).Tag, MultiRowTagInfo)
                        Dim currKmk As T002_knjkmk = localTag.CurrentKmk
                        '同じ大科目以外なら抜ける
                        If Not String.Equals(currKmk.Kmk_main_cd, selectTag.CurrentKmk.Kmk_main_cd) Then
                            Exit For
                        End If
                        Me.TblKnjkmkList.Rows(rowIt).Visible = True
                        '表示される行に、中科目加減を判断
                        If Not String.Equals(currKmk.Kmk_cd, "   ") _
                           AndAlso String.Equals(currKmk.Hj_kmk_cd, "   ") Then
                            If localTag.RootIconState = 1 Then
                                localTag.RootIconState = 2
                                Me.TblKnjkmkList.Rows(rowIt).Cells(IMC_ICON2).Value = My.Resources.icnMinus
                            End If
                        End If
                    Next

                End If
            End If
            'クリック行が中科目Rowかつ　リCurrentを移す
            If Not String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") _
                AndAlso String.Equals(selectTag.CurrentKmk.Hj_kmk_cd, "   ") _
                AndAlso String.Equals(e.CellName, IMC_ICON2) Then
                ' 展開(中科目加減)
                If selectTag.RootIconState = 2 Then
                    ' Middle-row toggle, acting only on states 2 and 1; rows built with state 0
                    ' are left as they are. The scan runs while the row has the same Kmk_main_cd,
                    ' Kmk_sub_cd and Kmk_cd and a non-blank Hj_kmk_cd; for example after middle
                    ' 110 the rows 110/001 and 110/002 are hidden and the scan stops at middle
                    ' 120.
                    selectTag.RootIconState = 1
                    Me.TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON2).Value = My.Resources.icnPlus
                    For rowIt As Integer = e.RowIndex + 1 To Me.TblKnjkmkList.RowCount - 1
                        Dim localTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(rowIt).Tag, MultiRowTagInfo)
                        Dim currKmk As T002_knjkmk = localTag.CurrentKmk
                        '同じ中科目'(かつ小科目以外)なら抜ける
                        If Not (String.Equals(currKmk.Kmk_main_cd, selectTag.CurrentKmk.Kmk_main_cd) AndAlso
                                String.Equals(currKmk.Kmk_sub_cd, selectTag.CurrentKmk.Kmk_sub_cd) AndAlso
                                String.Equals(currKmk.Kmk_cd, selectTag.CurrentKmk.Kmk_cd)) OrElse
                               String.Equals(currKmk.Hj_kmk_cd, "   ") Then
                            Exit For
                        Else
                            Me.TblKnjkmkList.Rows(rowIt).Visible = False
                        End If
                    Next
                    '縮約
                ElseIf selectTag.RootIconState = 1 Then
                    ' Expanding shows the same run of small rows again, stopping at the next
                    ' middle row or at a row of another subject.
                    selectTag.RootIconState = 2
                    Me.TblKnjkmkList.SelectedRows(0).Cells(IMC_ICON2).Value = My.Resources.icnMinus
                    For rowIt As Integer = e.RowIndex + 1 To Me.TblKnjkmkList.RowCount - 1
                        Dim localTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(rowIt).Tag, MultiRowTagInfo)
                        Dim currKmk As T002_knjkmk = localTag.CurrentKmk
                        '同じ中科目'(かつ小科目以外)なら抜ける
                        If Not (String.Equals(currKmk.Kmk_main_cd, selectTag.CurrentKmk.Kmk_main_cd) AndAlso
                                String.Equals(currKmk.Kmk_sub_cd, selectTag.CurrentKmk.Kmk_sub_cd) AndAlso
                                String.Equals(currKmk.Kmk_cd, selectTag.CurrentKmk.Kmk_cd)) OrElse
                               String.Equals(currKmk.Hj_kmk_cd, "   ") Then
                            Exit For
                        Else
                            Me.TblKnjkmkList.Rows(rowIt).Visible = True
                        End If
                    Next
                End If
            End If

            '設定CheckBoxクリックした場合
            If String.Equals(e.CellName, CHC_SETTEI) Then
                ' A click on the checkbox flips the tick through UpdateCheckSettei, which also
                ' updates _hasChanged and the save button; focus then moves to the save button and
                ' back to the grid.
                UpdateCheckSettei(e.RowIndex)
                Me.BtnEntry.Select()
                Me.TblKnjkmkList.Select()
            End If

        Catch ex As Exception

            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Flips one row's tick: a ticked row is unticked, and any other value, including Nothing
    ''' (which Convert.ToBoolean reads as False), becomes ticked.
    ''' </summary>
    Private Sub UpdateCheckSettei(rowIndex As Integer)
        Dim Section = Me.TblKnjkmkList.Rows(rowIndex)
        If Convert.ToBoolean(Section.Cells(CHC_SETTEI).Value) Then
            UpdateCheckSettei(rowIndex, False)
        Else
            UpdateCheckSettei(rowIndex, True)
        End If
    End Sub
    ''' <summary>
    ''' Sets one row's tick and recomputes _hasChanged as "some row is ticked": ticking sets it
    ''' directly, unticking rescans all rows. With rows 3 and 7 ticked, unticking row 3 finds row 7
    ''' and keeps save enabled; unticking row 7 next finds none and disables save.
    ''' </summary>
    Private Sub UpdateCheckSettei(rowIndex As Integer, check As Boolean)
        Dim chosen = TryCast(Me.CmbZeikubun.SelectedItem,
                             DisplayItem(Of ZeikubunCode))

        Dim Section = Me.TblKnjkmkList.Rows(rowIndex)
        Dim Tag = CType(Section.Tag, MultiRowTagInfo)
        Section.Cells(CHC_SETTEI).Value = check
        If Not check Then
            _hasChanged = False
            For i As Integer = 0 To Me.TblKnjkmkList.RowCount - 1
                If Convert.ToBoolean(Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Value) Then
                    _hasChanged = True
                    Exit For
                End If
            Next
        ElseIf Not _hasChanged Then
            _hasChanged = True
        End If
        If _hasChanged <> Me.BtnEntry.Enabled Then
            Me.BtnEntry.Enabled = _hasChanged
        End If
    End Sub

    ''' <summary>
    ''' TblKnjkmkList CellDoubleClick 大科目全選択されるイベントを処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_CellDoubleClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKnjkmkList.CellDoubleClick

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Double-clicks on the header, where the row index is negative, are ignored.
            If e.RowIndex < 0 Then
                Return
            End If
            Dim selectTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(e.RowIndex).Tag, MultiRowTagInfo)
            ' On a major row only a double-click on the toggle icon acts, running the same
            ' expand/collapse as a single click; on any other row a double-click anywhere flips
            ' the tick when the checkbox is visible.
            If String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") Then
                '大かつ大科目加減ボタンかをChkする
                If String.Equals(e.CellName, IMC_ICON1) Then
                    TblKnjkmkList_CellContentClick(Me.TblKnjkmkList, e)
                End If
            Else
                If Me.TblKnjkmkList.Rows(e.RowIndex).Cells(CHC_SETTEI).Visible Then
                    UpdateCheckSettei(e.RowIndex)
                End If
            End If
            '設定CheckBoxクリックした場合
            If String.Equals(e.CellName, CHC_SETTEI) Then
                ' A double-click on the checkbox cell also goes through CellContentClick, which
                ' flips the tick through UpdateCheckSettei once more.
                TblKnjkmkList_CellContentClick(Me.TblKnjkmkList, e)
            End If

        Catch ex As Exception

            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 入力時CellのBackColorを変えます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_CellEnter(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKnjkmkList.CellEnter
        ' The current row gets the selected named style on enter and the white style on leave, so
        ' the highlight follows the row holding the current cell.
        Me.TblKnjkmkList.CurrentRow.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellSelectedStyle1")

        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True) 'コンテキストメニュー表示
    End Sub

    ''' <summary>
    ''' 入力CellのCellLeave
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_CellLeave(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKnjkmkList.CellLeave
        Me.TblKnjkmkList.CurrentRow.DefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle2_White")
    End Sub

    ''' <summary>
    ''' TblKnjkmkList KeyDownEnterキーTabキーある場合Cell移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_KeyDown(sender As Object, e As KeyEventArgs) Handles TblKnjkmkList.KeyDown
    End Sub

    ''' <summary>
    ''' 選択変更イベント発生時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub TblKnjkmkList_SelectionChanged(sender As Object, e As EventArgs) Handles TblKnjkmkList.SelectionChanged

        Dim lstknjkmk As List(Of T002_knjkmk)
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Returns early when nothing is selected or the selected row has no MultiRowTagInfo
            ' tag.
            If TblKnjkmkList.SelectedRows.Count = 0 Then
                Return
            End If
            Dim firstRow As MultiRowTagInfo = CType(Me.TblKnjkmkList.SelectedRows(0).Tag, MultiRowTagInfo)
            If firstRow Is Nothing Then
                Return
            End If
            Dim Knjkmk As T002_knjkmk = firstRow.CurrentKmk
            Dim Skjfkknjkmklst = CType(BRASession.GetAttribute("NCJ.IF_SkjfkKmkCdList"), List(Of T002_knjkmk))

            '科目管理
            lstknjkmk = CType(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '大科目が一緒の場合更新しません
            If String.Equals(Knjkmk.Kmk_main_cd, CmbKmkMainCd.SelectedValue.ToString) Then
            Else
                '科目コードより大科目を選定
                RemoveHandler CmbKmkMainCd.SelectedIndexChanged, AddressOf CmbKmkMainCd_SelectedIndexChanged
                ' The combo's SelectedIndexChanged handler is detached while its value is set;
                ' otherwise it would select and scroll to the major row, replacing the row the
                ' user just selected.
                CmbKmkMainCd.SelectedValue = Knjkmk.Kmk_main_cd
                '選択する科目コードが正常に取得しています
                AddHandler CmbKmkMainCd.SelectedIndexChanged, AddressOf CmbKmkMainCd_SelectedIndexChanged
            End If


            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True) 'コンテキストメニュー表示
        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

#Region "メソッド"
    ''' <summary>
    ''' 全てクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnSelectReset_Click(sender As Object, e As EventArgs) Handles BtnSelectReset.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Unticks every non-major row whose category can be changed; SetCheckAll goes through
            ' UpdateCheckSettei, so _hasChanged and the save button follow.
            SetCheckAll(False)

        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 全てチェック/解除
    ''' </summary>
    ''' <param name="chk"></param>
    ''' <remarks></remarks>
    Public Sub SetCheckAll(chk As Boolean)
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The current cell is moved to the name cell first, so the current cell is not a
            ' checkbox while checkbox values are set in code.
            Me.TblKnjkmkList.CurrentCell = Me.TblKnjkmkList.CurrentRow(LBC_KMK_MEI)

            For i As Integer = 0 To Me.TblKnjkmkList.RowCount - 1
                Dim Tag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(i).Tag, MultiRowTagInfo)
                '科目マスタに大科目しないためのチェック処理
                If Not String.Equals(Tag.CurrentKmk.Kmk_cd, "   ") Then
                    If Tag.CurrentKmk.Modifiable_zei_kbn_flg = True Then
                        UpdateCheckSettei(i, chk)
                    End If
                End If
            Next
        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 税区分変更後の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub CmbZeikubun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbZeikubun.SelectedIndexChanged

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            Dim Row As GrapeCity.Win.MultiRow.Row

            Dim chosen = TryCast(Me.CmbZeikubun.SelectedItem,
                           DisplayItem(Of ZeikubunCode))

            Dim knjkmkLst = CType(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))

            '科目の数だけループします
            For i As Integer = 0 To Me.TblKnjkmkList.RowCount - 1
                Row = Me.TblKnjkmkList.Rows(i)
                '設定チェックを確認する
                If Convert.ToBoolean(Row.Cells(CHC_SETTEI).Value) AndAlso Not _hasChanged Then
                    _hasChanged = True
                End If

            Next
            '保存ボタンを有効にする
            If _hasChanged Then
                Me.BtnEntry.Enabled = True
            End If

        Catch ex As Exception

            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 大科目ComboBox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <History>
    ''' <para>2016/01/20 新規作成</para>
    ''' </History>
    Private Sub CmbKmkMainCd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbKmkMainCd.SelectedIndexChanged
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' Jumps to the chosen major: the first row with that Kmk_main_cd and a blank Kmk_cd is
            ' selected and scrolled to the top. If there is no such row, as when the grid is still
            ' empty, only the grid gets focus.
            Dim slcNextKmk As String = Me.CmbKmkMainCd.SelectedValue.ToString

            For i As Integer = 0 To Me.TblKnjkmkList.Rows.Count - 1
                Dim selectTag As MultiRowTagInfo = CType(Me.TblKnjkmkList.Rows(i).Tag, MultiRowTagInfo)
                If String.Equals(selectTag.CurrentKmk.Kmk_main_cd, slcNextKmk) AndAlso
                    String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") Then
                    Me.TblKnjkmkList.Rows(i).Selected = True
                    Me.TblKnjkmkList.FirstDisplayedCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 0)
                    Exit For
                End If
            Next
            Me.TblKnjkmkList.Focus()
            Return
        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' MultiRow更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateTblKnjkmkList()

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim addList As New List(Of T002_knjkmk)
        Dim knjkmkLst As List(Of T002_knjkmk)
        Dim hjknjkmkLst As List(Of T002_knjkmk)
        Dim tmpKnjkmkLst As List(Of T002_knjkmk)
        Dim lclist As List(Of T002_knjkmk)

        Try
            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            ' The form is disabled while rows are rebuilt; the Finally re-enables it, which also
            ' re-enables the form when this is called from Load.
            Me.Enabled = False
            '科目管理
            tmpKnjkmkLst = CType(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))
            '編集科目管理Lst
            hjknjkmkLst = CType(BRASession.GetAttribute("NCJ.IF_HjknjkmkTbl"), List(Of T002_knjkmk))
            '科目マスタを科目管理の値を設定を行う
            knjkmkLst = New List(Of T002_knjkmk)
            'TMPテーブルRowLst
            lclist = New List(Of T002_knjkmk)
            '税率変わるリストと科目マスタ大科目以外　
            Dim cond1List = tmpKnjkmkLst.Where(Function(k) String.Equals(k.Hj_kmk_cd, "   ")).ToList
            '税率変る以外　
            Dim cond2List = tmpKnjkmkLst.Where(Function(k) (k.Modifiable_zei_kbn_flg = True OrElse IsNothing(k.Shhz_kbn)) AndAlso Not String.Equals(k.Hj_kmk_cd, "   ")).ToList
            'cond2tmpKnjkmkLst総数−　税率ある科目(税率0%しないもの)
            For Each cond2 As T002_knjkmk In cond2List
                ' cond1List holds the entries with a blank Hj_kmk_cd, and cond2List the small
                ' entries that are modifiable or have no category; only the modifiable ones are
                ' kept here, so a small row appears only when its Modifiable_zei_kbn_flg is True.
                If (cond2.Modifiable_zei_kbn_flg = True) Then
                    lclist.Add(cond2)
                End If
            Next
            '税率変わるリストと科目マスタ大科目以外　−　１　−大科目(税率0%しないもの)
            For Each cond2 As T002_knjkmk In cond1List
                ' Small entries are added first because the middle check below looks them up. A
                ' middle entry is kept when it is modifiable, or when Hj_kmk_umu_kbn = 1 and a
                ' kept small entry shares its Kmk_cd; a non-modifiable middle 110 with modifiable
                ' small 110/001 is shown, one with none is dropped.
                If cond2.Modifiable_zei_kbn_flg = True Then
                    lclist.Add(cond2)
                ElseIf cond2.Hj_kmk_umu_kbn = 1 Then
                    '大科目以外
                    Dim cond3List = lclist.Where(Function(k) k.Kmk_cd = cond2.Kmk_cd AndAlso Not String.Equals(k.Hj_kmk_cd, "   ")).ToList
                    If Not IsNothing(cond3List) AndAlso cond3List.Count() <> 0 Then
                        lclist.Add(cond2)
                    End If
                End If
            Next
            ' The major rows come from the major-subject combo's DataSource, so the combo must
            ' already be bound.
            lclist.AddRange(CmbKmkMainCd.DataSource)

            For Each tmpknjkmk In lclist
                ' Major rows are always kept; every other entry must also be in the
                ' NCJ.IF_HjknjkmkTbl session list, matched with T002KnjkmkComparer rather than by
                ' reference.
                If String.Equals(tmpknjkmk.Kmk_cd, "   ") OrElse hjknjkmkLst.Contains(tmpknjkmk, New Cylelix.BRA.Nichijou.Common.T002KnjkmkComparer) Then
                    addList.Add(tmpknjkmk)
                End If
            Next

            '科目ソートします
            knjkmkLst = addList.Select(Function(k) k).OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList
            ' The sort by Kmk_main_cd, then Kmk_cd, then Hj_kmk_cd keeps rows of one major
            ' together and rows of one Kmk_cd together, which the expand/collapse scans rely on;
            ' clearing the rows discards all old tags, ticks and expand states.
            Me.TblKnjkmkList.Rows.Clear()
            Me.TblKnjkmkList.RowCount = knjkmkLst.Count

            Dim row As GrapeCity.Win.MultiRow.Row
            Dim kmk As T002_knjkmk
            Dim Tag As MultiRowTagInfo

            '生成されたカスタムオブジェクトのコレクションのデータをRowに設定を行う
            Me.TblKnjkmkList.SuspendLayout()
            For i As Integer = 0 To Me.TblKnjkmkList.RowCount - 1
                row = Me.TblKnjkmkList.Rows(i)
                kmk = knjkmkLst(i)

                ' Each row gets a new MultiRowTagInfo pointing at its record; the click handlers
                ' read this tag, and save writes the new category back into CurrentKmk.
                Tag = New MultiRowTagInfo()
                '表示している科目しないタグ設定する
                Tag.CurrentKmk = kmk
                Tag.RootIconState = 0
                row.Tag = Tag

                ' The tax label is found by matching IDNumber, as a Byte, with the record's
                ' Shhz_kbn; a record with no category, or with one missing from the available
                ' collection, gets no label text here.
                Dim zeikubunInRow = _available税区分CodeCollection.Where(Function(k) CByte(k.IDNumber).Equals(kmk.Shhz_kbn)).FirstOrDefault
                If Not IsNothing(zeikubunInRow) Then
                    row.Cells(LBC_ZEIKUBUN).Value = zeikubunInRow.DisplayFullName
                End If

                '大科目
                If String.Equals(kmk.Kmk_cd, "   ") Then
                    ' Major row: state 2 marks it expanded to match the minus icon. Its checkbox
                    ' is hidden and unticked, and its name appears in 【】 on the left while the
                    ' name column stays empty.
                    Tag.RootIconState = 2
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Value = My.Resources.icnMinus
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Value = My.Resources.dbnr_subject_icon
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Visible = False
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Visible = False
                    Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Value = False
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_RIGHT).Visible = False
                    If kmk.Kmk_mei Is Nothing Then
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Value = String.Empty
                    Else
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Value = "【" + kmk.Kmk_mei + "】"
                    End If
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_KMK_MEI).Value = String.Empty
                    '中科目
                ElseIf Not String.Equals(kmk.Kmk_cd, "   ") AndAlso String.Equals(kmk.Hj_kmk_cd, "   ") Then
                    ' Middle row: state 0, so the middle-row toggle in CellContentClick leaves it
                    ' alone until its state is 1 or 2. The folder icon is in the third icon column
                    ' and the Kmk_cd on the left.
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Value = Nothing
                    Tag.RootIconState = 0
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Value = My.Resources.folder_icon
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Visible = False
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Value = kmk.Kmk_cd
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_RIGHT).Visible = False
                    ' A middle row whose category cannot be changed, with the flag Nothing or
                    ' False, shows no checkbox and gets a light blue category cell.
                    If IsNothing(kmk.Modifiable_zei_kbn_flg) OrElse kmk.Modifiable_zei_kbn_flg = False Then
                        Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Visible = False
                        Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Value = False
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_ZEIKUBUN).Style.BackColor = System.Drawing.Color.LightBlue
                    End If

                    ' Hj_kmk_umu_kbn = 1 also hides the checkbox and blanks the category label,
                    ' whatever the modifiable flag says.
                    If kmk.Hj_kmk_umu_kbn = 1 Then
                        Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Visible = False
                        Me.TblKnjkmkList.Rows(i).Cells(CHC_SETTEI).Value = False
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_ZEIKUBUN).Value = ""
                    End If
                    If kmk.Kmk_mei Is Nothing Then
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_KMK_MEI).Value = String.Empty
                    Else
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_KMK_MEI).Value = kmk.Kmk_mei
                    End If


                    '小科目
                Else

                    ' Small row: the folder icon is in the fourth icon column and the Hj_kmk_cd on
                    ' the right; its checkbox is not touched here, so it keeps the grid's default
                    ' visibility and value.
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON1).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON2).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON3).Value = Nothing
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(IMC_ICON4).Value = My.Resources.folder_icon
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_LEFT).Visible = False
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_RIGHT).Visible = True
                    Me.TblKnjkmkList.Rows(i).Cells(LBC_RIGHT).Value = kmk.Hj_kmk_cd
                    If kmk.Kmk_mei Is Nothing Then
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_KMK_MEI).Value = String.Empty
                    Else
                        Me.TblKnjkmkList.Rows(i).Cells(LBC_KMK_MEI).Value = kmk.Kmk_mei
                    End If

                End If
            Next
            Me.TblKnjkmkList.ResumeLayout()

        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)

            '例外ハンドラー呼び出し
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me.Enabled = True

            'ログ出力
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#End Region

End Class
End Namespace
