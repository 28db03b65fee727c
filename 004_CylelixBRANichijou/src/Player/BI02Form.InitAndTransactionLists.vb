' Resets the journal-entry form and drives a step-by-step menu: transaction category, then
' content, then detail, plus debit or credit subsidiary-account lists. Each Update method filters
' the in-memory master list by the numbers chosen in earlier steps (_trhkBrNo, _trhkNyNo,
' _trhkDtlNo), fills its MultiRow table, brings that table to the front of the menu panel and
' stores a non-zero grpId in its own _groupId slot. The steps share the _krKbn/_ksKbn side flags
' and the account-code cells of row 0 of TblMenuNyryList. Because each filter uses the numbers
' from earlier steps, InitForm must run first and the steps must run in menu order. Every method
' logs its start and end in Finally and rethrows any exception.
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Player

    Partial Public Class BI02Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "メソッド"

        ''' <summary>
        ''' Returns the form to its starting state: entry text, button captions, all selection
        ''' indexes and flags, the entry row and the slip date. The date comes from the last saved
        ''' BI02 slip when one exists, and from the company's initial registration date otherwise.
        ''' SetDnpyBng then runs after the date fields are filled.
        ''' </summary>
        Private Sub InitForm()
            ' ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' テキストクリア
                Me.TxtMoney.Text = ""
                Me.TxtSummary.Text = ""

                '日常メニュー
                Me.BtnEsc.Caption = "メニューへ"       '戻る
                ' F4, F8 and F9 get their captions here but are left disabled after a reset.
                Me.BtnF4.Caption = "事例設定"        '事例設定
                Me.BtnF4.Enabled = False
                Me.BtnF8.Caption = "摘要設定"          '摘要設定
                Me.BtnF8.Enabled = False
                Me.BtnF9.Caption = "摘要参照"          '摘要参照
                Me.BtnF9.Enabled = False
                Me.BtnZeikuritsu.Enabled = True

                ' Clears the selected row indexes and the chosen numbers for every menu step. The
                ' detail steps treat a number of 0 as "not chosen" and replace it with 1.
                _trhkBrIndex = 0
                _trhkBrNo = 0
                _trhkNyIndex = 0
                _trhkNyNo = 0
                _trhkHjkmkIndex = 0
                _trhkDtlIndex = 0
                _trhkDtlNo = 0
                _trhkDtlHjkmkIndex = 0

                ' Clears the flags that mark which debit and credit account codes are set.
                _krktKmkCdKbn = 0
                _ksktKmkCdKbn = 0
                _krksKmkKbn = 0

                ' Clears the _groupId slots that the Update methods fill (1 through 5).
                For i As Integer = 0 To _groupId.Length - 1
                    _groupId(i) = 0
                Next

                For i As Integer = 0 To _krKbn.Length - 1
                    _krKbn(i) = 0
                Next

                For i As Integer = 0 To _ksKbn.Length - 1
                    _ksKbn(i) = 0
                Next

                ' Forces exactly one entry row. Every later step reads Rows(0) of this table, so
                ' that row must exist.
                Me.TblMenuNyryList.RowCount = 1
                For Each cell As Cell In Me.TblMenuNyryList.Rows(0).Cells
                    cell.Selectable = False
                    ' Only combo and label cells are blanked. All cells in the row become
                    ' non-selectable, but other cell types keep their values.
                    If TypeOf cell Is GrapeCity.Win.MultiRow.ComboBoxCell Or TypeOf cell Is GrapeCity.Win.MultiRow.LabelCell Then
                        cell.Value = ""
                    End If
                Next

                Dim commonFLayer As New NichijouCommonFLayer
                Dim lastSwkData As T001_swk
                ' Looks up the most recent slip for form code BI02, which decides where the
                ' default date comes from.
                lastSwkData = commonFLayer.GetLastSwkData("BI02")

                If lastSwkData Is Nothing Then
                    Dim dt As New DateTime

                    '会社初期登録日付作成
                    dt = _khnjhTbl.Kaiszndksete_date.Value

                    '年月日設定
                    Me.TxtMenuYear.Text = DateTimeCommon.CovertYear(CStr(dt.Year))
                    ' Each part is passed as the plain number string (for example month 3 as "3");
                    ' its display format is left to DateTimeCommon.
                    Me.TxtMenuMonth.Text = DateTimeCommon.CovertMonth(CStr(dt.Month))
                    Me.TxtMenuDay.Text = DateTimeCommon.CovertDay(CStr(dt.Day))
                Else
                    Me.TxtMenuYear.Text = DateTimeCommon.CovertYear(CStr(lastSwkData.Denp_date.Year))
                    Me.TxtMenuMonth.Text = DateTimeCommon.CovertMonth(CStr(lastSwkData.Denp_date.Month))
                    Me.TxtMenuDay.Text = DateTimeCommon.CovertDay(CStr(lastSwkData.Denp_date.Day))
                End If

                ' Copies the menu date into the date-panel fields so both start with the same
                ' date.
                Me.TxtYear.Text = Me.TxtMenuYear.Text
                Me.TxtMonth.Text = Me.TxtMenuMonth.Text
                Me.TxtDay.Text = Me.TxtMenuDay.Text

                Me.SetDnpyBng()

                Me.TxtMenuDay.Focus()

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 取引分類一覧設定処理
        ''' </summary>
        Private Sub UpdateTrhkBrList(ByVal grpId As Integer)

            'ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '取引分類マスター取得
                Dim tBrTbl As New List(Of T005_mnnyryk)
                ' Reads every master row ordered by Trhk_brnm_no. The loop below keeps a row only
                ' when its Trhk_br_no differs from the previous row's. Only adjacent repeats
                ' collapse: codes ordered 1,1,2,1 give the rows 1,2,1.
                tBrTbl = (From t5 In _mnnyrykTbl
                          Select t5
                  Order By t5.Trhk_brnm_no).ToList

                Me.TblTrhkBrList.Rows.Clear()

                ' Holds the previous row's category code for the adjacent-duplicate check. It
                ' starts as "" so the first record is compared against nothing chosen.
                Dim chkBrNo As String = ""

                For i As Integer = 0 To tBrTbl.Count - 1

                    '取引分類の重複をのぞいてレコードセット
                    If CStr(tBrTbl(i).Trhk_br_no) <> chkBrNo Then

                        'UI
                        Me.TblTrhkBrList.Rows.Add()
                        Me.TblTrhkBrList.Rows.Last.Cells("LbcCode").Value = CStr(tBrTbl(i).Trhk_br_no)
                        Me.TblTrhkBrList.Rows.Last.Cells("LbcName").Value = tBrTbl(i).Trhk_br_mei

                    End If

                    '前レコードのキーを現在のレコードのキーに置き換え
                    chkBrNo = CStr(tBrTbl(i).Trhk_br_no)

                Next

                ' Selects the first row, which assumes the master list gave at least one category.
                Me.TblTrhkBrList.Rows(0).Selected = True

                ' Shows the menu panel with the category group, and hides the confirm, date, money
                ' and summary areas and the middle and bottom labels.
                Me.PnlMenu.Visible = True
                Me.PnlConfirm.Visible = False
                Me.PnlDate.Visible = False
                Me.GrpMoney.Visible = False
                Me.GrpSummary.Visible = False
                Me.LblMenuBottom.Visible = False
                Me.GrpMenu.Visible = True
                Me.LblMenuTop.Visible = True
                Me.LblMenuMiddle.Visible = False

                Me.LblMenuTop.Text = "何の取引ですか？"
                Me.GrpMenu.Text = "取引分類"

                Me.BtnMenuPrev.Visible = True

                Me.TblTrhkBrList.Visible = True
                Me.TblTrhkBrList.BringToFront()
                Me.TblTrhkBrList.Focus()

                ' A non-zero grpId is stored in slot 1 and the method returns early. Only a call
                ' with grpId 0 goes on to blank the entry row and clear the account flags.
                If grpId <> 0 Then

                    _groupId(1) = grpId

                    Exit Sub

                End If

                '金額、摘要一覧情報をクリア
                For Each cell As Cell In Me.TblMenuNyryList.Rows(0).Cells
                    ' Blanks the combo and label cells of the entry row, as InitForm does, so
                    ' accounts chosen under an earlier category do not carry over.
                    cell.Selectable = False
                    If TypeOf cell Is GrapeCity.Win.MultiRow.ComboBoxCell Or TypeOf cell Is GrapeCity.Win.MultiRow.LabelCell Then
                        cell.Value = ""
                    End If
                Next

                ' Resets the account flags and both side flag arrays, but leaves the _groupId
                ' slots as they are.
                _krktKmkCdKbn = 0
                _ksktKmkCdKbn = 0
                _krksKmkKbn = 0

                For i As Integer = 0 To _krKbn.Length - 1
                    _krKbn(i) = 0
                Next

                For i As Integer = 0 To _ksKbn.Length - 1
                    _ksKbn(i) = 0
                Next

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 取引内容一覧設定処理
        ''' </summary>
        Private Sub UpdateTblTrhkNyList(ByVal grpId As Integer)

            'ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '取引内容マスター取得
                Dim tNyTbl As New List(Of T005_mnnyryk)
                ' Keeps only the master rows of the chosen category, ordered by content number.
                ' The same adjacent-duplicate check then gives one row per content code.
                tNyTbl = (From t5 In _mnnyrykTbl
                           Where t5.Trhk_br_no = CStr(_trhkBrNo)
                           Select t5
                      Order By t5.Trhk_ny_no).ToList


                Me.TblTrhkNyList.Rows.Clear()

                Dim chkNyNo As String = ""

                For i As Integer = 0 To tNyTbl.Count - 1

                    '取引分類の重複をのぞいてレコードセット
                    If CStr(tNyTbl(i).Trhk_ny_no) <> chkNyNo Then

                        'UI
                        Me.TblTrhkNyList.Rows.Add()
                        Me.TblTrhkNyList.Rows.Last.Cells("LbcCode").Value = CStr(tNyTbl(i).Trhk_ny_no)
                        Me.TblTrhkNyList.Rows.Last.Cells("LbcName").Value = tNyTbl(i).Trhk_ny_mei

                    End If

                    '前レコードのキーを現在のレコードのキーに置き換え
                    chkNyNo = CStr(tNyTbl(i).Trhk_ny_no)

                Next

                ' Assumes the chosen category has at least one content row.
                Me.TblTrhkNyList.Rows(0).Selected = True

                Me.PnlMenu.Visible = True
                Me.PnlConfirm.Visible = False
                Me.PnlDate.Visible = False
                Me.GrpMoney.Visible = False
                Me.GrpSummary.Visible = False
                Me.LblMenuBottom.Visible = False
                Me.GrpMenu.Visible = True

                Me.LblMenuTop.Visible = True
                Me.LblMenuMiddle.Visible = True
                Me.BtnMenuPrev.Visible = True

                Me.LblMenuTop.Text = "次の中から取引内容を選択してください。"
                ' Reads the category name through _trhkBrIndex, which must still point at the
                ' chosen row of the category table.
                Me.LblMenuMiddle.Text = "取引分類：" & CStr(Me.TblTrhkBrList.Rows(_trhkBrIndex).Cells("LbcName").Value)
                Me.GrpMenu.Text = "取引内容"

                Me.TblTrhkNyList.Visible = True
                Me.TblTrhkNyList.BringToFront()
                Me.TblTrhkNyList.Focus()

                ' A non-zero grpId goes to slot 2 and returns before the flags are reset.
                If grpId <> 0 Then

                    _groupId(2) = grpId

                    Exit Sub

                End If

                ' Clears the three account flags but, unlike the category step, leaves the entry
                ' row and the _krKbn/_ksKbn arrays untouched.
                _krksKmkKbn = 0
                _krktKmkCdKbn = 0
                _ksktKmkCdKbn = 0

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 取引内容補助科目一覧設定処理
        ''' </summary>
        ''' <param name="kbn">左右区分（1:借方、2:貸方）</param>
        Private Sub UpdateTblTrhkHjKmkList(ByVal kbn As Integer, ByVal grpId As Integer)

            'ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Stays empty when neither side flag at index 0 is 1. The table then has zero rows
                ' and selecting row 0 cannot succeed.
                Dim hjkmkTbl As New List(Of T002_knjkmk)

                '科目情報取得
                Dim krktKmkCd As String = CStr(Me.TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value)
                Dim ksktKmkCd As String = CStr(Me.TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value)

                ' The debit flag is checked first, so if both flags are 1 the debit list is shown.
                ' Subsidiary entries are matched by Kmk_kbn 2 for debit and 3 for credit.
                If _krKbn(0) = 1 Then

                    '補助科目情報取得(借方科目に紐付く補助科目をすべて取得)
                    hjkmkTbl = (From tk In _knjkmkTbl
                               Where tk.Kmk_cd = krktKmkCd And _
                                     tk.Kmk_kbn = 2
                            Select tk).ToList

                ElseIf _ksKbn(0) = 1 Then

                    '補助科目情報取得(貸方科目に紐付く補助科目をすべて取得)
                    hjkmkTbl = (From tk In _knjkmkTbl
                               Where tk.Kmk_cd = ksktKmkCd And _
                                     tk.Kmk_kbn = 3
                            Select tk).ToList

                End If

                Me.TblTrhkHjKmkList.Rows.Clear()

                ' Sizes the table to one row per matching record. There is no duplicate check
                ' here, unlike the menu lists.
                Me.TblTrhkHjKmkList.RowCount = hjkmkTbl.Count

                For i As Integer = 0 To hjkmkTbl.Count - 1

                    'UI
                    Me.TblTrhkHjKmkList.Rows(i).Cells("LbcCode").Value = hjkmkTbl(i).Hj_kmk_cd
                    Me.TblTrhkHjKmkList.Rows(i).Cells("LbcName").Value = hjkmkTbl(i).Kmk_mei

                Next

                Me.TblTrhkHjKmkList.Rows(0).Selected = True

                Me.PnlMenu.Visible = True
                Me.PnlConfirm.Visible = False
                Me.PnlDate.Visible = False
                Me.GrpMoney.Visible = False
                Me.GrpSummary.Visible = False
                Me.LblMenuBottom.Visible = False
                Me.GrpMenu.Visible = True

                Me.LblMenuTop.Visible = True
                Me.LblMenuMiddle.Visible = True
                Me.BtnMenuPrev.Visible = True

                ' kbn only chooses the heading text. Which list is loaded depends on the index-0
                ' flags, so the heading and the list match only if the caller passes a consistent
                ' kbn. Any value other than 1 or 2 leaves the previous heading in place.
                If kbn = 1 Then
                    Me.LblMenuTop.Text = "借方科目「" & Me.TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value & "」の補助科目を設定します。"
                ElseIf kbn = 2 Then
                    Me.LblMenuTop.Text = "貸方科目「" & Me.TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value & "」の補助科目を設定します。"
                End If

                Me.LblMenuMiddle.Text = "次の中から補助科目を選択してください。"

                Me.GrpMenu.Text = "補助科目"

                Me.TblTrhkHjKmkList.Visible = True
                Me.TblTrhkHjKmkList.BringToFront()
                Me.TblTrhkHjKmkList.Focus()

                ' Records a non-zero grpId in slot 3. Nothing follows, so no early exit is needed.
                If grpId <> 0 Then

                    _groupId(3) = grpId

                End If

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 取引内容詳細一覧設定処理
        ''' </summary>
        Private Sub UpdateTblTrhkDtlList(ByVal grpId As Integer)

            'ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '前ステップで取引内容詳細マスターを選択していない可能性がある場合
                If _trhkNyNo = 0 Then
                    ' A content number of 0 becomes 1, so the filter matches content "1". The
                    ' change stays in the field for later steps.
                    _trhkNyNo += 1
                End If

                '取引内容詳細マスター取得
                Dim tDtlTbl As New List(Of T005_mnnyryk)
                ' Keeps rows of the chosen category and content, ordered by detail number, then
                ' collapses adjacent repeated detail codes into one row each.
                tDtlTbl = (From t5 In _mnnyrykTbl
                          Where t5.Trhk_br_no = CStr(_trhkBrNo) And _
                                t5.Trhk_ny_no = CStr(_trhkNyNo)
                           Select t5
                      Order By t5.Trhk_dtl_no).ToList

                Me.TblTrhkDtlList.Rows.Clear()

                Dim chkDtlNo As String = ""

                For i As Integer = 0 To tDtlTbl.Count - 1

                    '取引分類の重複をのぞいてレコードセット
                    If CStr(tDtlTbl(i).Trhk_dtl_no) <> chkDtlNo Then

                        'UI
                        Me.TblTrhkDtlList.Rows.Add()
                        Me.TblTrhkDtlList.Rows.Last.Cells("LbcCode").Value = CStr(tDtlTbl(i).Trhk_dtl_no)
                        Me.TblTrhkDtlList.Rows.Last.Cells("LbcName").Value = tDtlTbl(i).Trhk_dtl_mei

                    End If

                    '前レコードのキーを現在のレコードのキーに置き換え
                    chkDtlNo = CStr(tDtlTbl(i).Trhk_dtl_no)

                Next

                ' Assumes at least one detail row matched.
                Me.TblTrhkDtlList.Rows(0).Selected = True

                Me.PnlMenu.Visible = True
                Me.PnlConfirm.Visible = False
                Me.PnlDate.Visible = False
                Me.GrpMoney.Visible = False
                Me.GrpSummary.Visible = False
                Me.GrpMenu.Visible = True
                Me.LblMenuBottom.Visible = False

                Me.LblMenuTop.Visible = True
                Me.LblMenuMiddle.Visible = True
                Me.BtnMenuPrev.Visible = True

                Me.LblMenuTop.Text = "次の中から取引内容詳細を選択してください。"

                ' When the content table has a selected row, the heading shows that content's name
                ' through _trhkNyIndex. Otherwise it falls back to the category name.
                If Me.TblTrhkNyList.SelectedRows.Count > 0 Then
                    Me.LblMenuMiddle.Text = "取引内容：" & CStr(Me.TblTrhkNyList.Rows(_trhkNyIndex).Cells("LbcName").Value)
                Else
                    Me.LblMenuMiddle.Text = "取引分類：" & CStr(Me.TblTrhkBrList.Rows(_trhkBrIndex).Cells("LbcName").Value)
                End If

                Me.GrpMenu.Text = "取引内容詳細"

                Me.TblTrhkDtlList.Visible = True
                Me.TblTrhkDtlList.BringToFront()
                Me.TblTrhkDtlList.Focus()

                If grpId <> 0 Then

                    ' Slot 4 takes a non-zero grpId, and the early exit skips the flag clearing
                    ' below.
                    _groupId(4) = grpId

                    Exit Sub

                End If

                ' Side flag 1 clears the credit code flag and 2 clears the debit code flag. Any
                ' other value clears neither.
                If _krksKmkKbn = 1 Then
                    _ksktKmkCdKbn = 0
                ElseIf _krksKmkKbn = 2 Then
                    _krktKmkCdKbn = 0
                End If

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 取引内容詳細補助科目一覧設定処理
        ''' </summary>
        ''' <param name="kbn">左右区分（1:借方、2:貸方）</param>
        Private Sub UpdateTblTrhkDtlHjKmkList(ByVal kbn As Integer, ByVal grpId As Integer)

            'ログ出力
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                'ロガーログオン
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '前ステップで取引内容詳細マスターを選択していない可能性がある場合
                If _trhkDtlNo = 0 Then
                    ' A detail number of 0 becomes 1, in the same way as the content number in the
                    ' previous step, and the field keeps the new value.
                    _trhkDtlNo += 1
                End If

                '取引内容詳細マスター取得
                Dim tDtlTbl As New List(Of T005_mnnyryk)
                tDtlTbl = (From t5 In _mnnyrykTbl
                          Where t5.Trhk_br_no = CStr(_trhkBrNo) And _
                                t5.Trhk_ny_no = CStr(_trhkNyNo) And _
                                t5.Trhk_dtl_no = CStr(_trhkDtlNo)
                 Select t5
                 Order By t5.Trhk_br_no, t5.Trhk_ny_no, t5.Trhk_dtl_no).ToList

                '補助科目情報取得
                Dim krktKmkCd As String

                ' Takes the account code from the side whose flag at index 1 is set. The previous
                ' subsidiary step used index 0. Debit wins if both are set, and neither gives
                ' Nothing.
                If _krKbn(1) = 1 Then
                    krktKmkCd = CStr(Me.TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value)
                ElseIf _ksKbn(1) = 1 Then
                    krktKmkCd = CStr(Me.TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value)
                Else
                    krktKmkCd = Nothing
                End If

                Dim hjkmkTbl As New List(Of T002_knjkmk)
                ' The subsidiary kind is 2 when the debit flag is set and 3 when the credit flag
                ' is set. It falls back to 2 when neither is set.
                hjkmkTbl = (From tk In _knjkmkTbl
                           Where tk.Kmk_cd = krktKmkCd And _
                                 tk.Kmk_kbn = If(_krKbn(1) = 1, 2, If(_ksKbn(1) = 1, 3, 2))
                      Select tk).ToList

                Me.TblTrhkDtlHjKmkList.Rows.Clear()

                ' One row per subsidiary record, with no duplicate check.
                Me.TblTrhkDtlHjKmkList.RowCount = hjkmkTbl.Count

                For i As Integer = 0 To hjkmkTbl.Count - 1

                    'UI
                    Me.TblTrhkDtlHjKmkList.Rows(i).Cells("LbcCode").Value = hjkmkTbl(i).Hj_kmk_cd
                    Me.TblTrhkDtlHjKmkList.Rows(i).Cells("LbcName").Value = hjkmkTbl(i).Kmk_mei

                Next

                ' Assumes at least one subsidiary account matched.
                Me.TblTrhkDtlHjKmkList.Rows(0).Selected = True

                Me.PnlMenu.Visible = True
                Me.PnlConfirm.Visible = False
                Me.PnlDate.Visible = False
                Me.GrpMoney.Visible = False
                Me.GrpSummary.Visible = False
                Me.GrpMenu.Visible = True
                Me.LblMenuBottom.Visible = False

                Me.LblMenuTop.Visible = True
                Me.LblMenuMiddle.Visible = True
                Me.BtnMenuPrev.Visible = True

                ' As in the earlier subsidiary step, kbn changes only the heading, not which list
                ' was loaded.
                If kbn = 1 Then
                    Me.LblMenuTop.Text = "借方科目「" & Me.TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value & "」の補助科目を設定します。"
                ElseIf kbn = 2 Then
                    Me.LblMenuTop.Text = "貸方科目「" & Me.TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value & "」の補助科目を設定します。"
                End If

                Me.LblMenuMiddle.Text = "次の中から補助科目を選択してください。"

                Me.GrpMenu.Text = "補助科目"

                Me.TblTrhkDtlHjKmkList.Visible = True
                Me.TblTrhkDtlHjKmkList.BringToFront()
                Me.TblTrhkDtlHjKmkList.Focus()

                If grpId <> 0 Then

                    ' Slot 5 belongs to this step and is written only for a non-zero grpId.
                    _groupId(5) = grpId

                End If

            Catch ex As Exception
                Throw ex
            Finally
                'ロガーログオフ
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#End Region

    End Class
End Namespace
