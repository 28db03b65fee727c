' Drives a multi-step entry menu, one stage per NEXT click, using the form field _state as a state
' machine. The stages run from TIME through TRHK_BR, TRHK_NY, TRHK_HJKMK, TRHK_DTL,
' TRHK_DTL_HJKMK, MONEY, the KRKTZ_KBN or KSKTZ_KBN step, SUMMARY and CONFIRM. Each click
' validates the input of the current stage and narrows the shared _mnnyrykTbl templates by the
' codes chosen so far (_trhkBrNo, _trhkNyNo, _trhkDtlNo). It writes the resolved codes and names
' into row 0 of TblMenuNyryList and sets the shared flags _krktKmkCdKbn, _ksktKmkCdKbn,
' _krksKmkKbn, _krKbn and _ksKbn. It then calls the Update/Show method of the next stage. Later
' stages read the selections and flags left by earlier clicks, so they depend on the stages having
' run in this order.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class BI02Form
    Inherits BRABusinessBaseForm

#Region "NEXT"
    ''' <summary>
    ''' パネル画面NEXT処理クリック処理
    ''' </summary>
    Private Sub BtnMenuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMenuNext.Click
        ' The current method's name is the tag for the start, end and error log entries written
        ' below.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim krktKmkCd As String
        Dim ksktKmkCd As String
        ' commonPlayer is used only for add3Month in the TIME stage's date range check.
        Dim commonPlayer As New NichijouCommonPLayer
        ' Becomes BtnZeikuritsu.Enabled at the end of a click that does not exit early. It is True
        ' for TIME through TRHK_DTL_HJKMK, and False from MONEY onward.
        Dim _enable As Boolean = True
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Cleared on every click, before any stage logic runs and even when validation later
            ' exits.
            _topGamenflg = Nothing
            Dim trhk_kbn_list As List(Of T005_mnnyryk)
            If _state = NCJConst.NCJ_MENU_STATE.TIME Then
                Dim year As String = NXStringUtil.Trim(TxtMenuYear.Text)
                ' Blank checks come before numeric checks. A blank field gets AZM000E naming the
                ' field, while a non-numeric field is cleared and focused with no message.
                If year.Length = 0 Then
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"年"})
                    TxtMenuYear.Focus()
                    Exit Sub
                End If
                Dim month As String = NXStringUtil.Trim(TxtMenuMonth.Text)
                If month.Length = 0 Then
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"月"})
                    TxtMenuMonth.Focus()
                    Exit Sub
                End If
                Dim day As String = NXStringUtil.Trim(TxtMenuDay.Text)
                If day.Length = 0 Then
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"日"})
                    TxtMenuDay.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(year) Then
                    TxtMenuYear.Text = Nothing
                    TxtMenuYear.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(month) Then
                    TxtMenuMonth.Text = Nothing
                    TxtMenuMonth.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(day) Then
                    TxtMenuDay.Text = Nothing
                    TxtMenuDay.Focus()
                    Exit Sub
                End If
                ' The calendar check runs only after all three parts pass IsNumeric. On failure,
                ' focus returns to the year field whichever part is wrong.
                Dim day_check As Boolean = DateTimeUtils.CheckDateExist(year, month, day)
                If day_check = False Then
                    BRAMsgBox.Show(Me, "AZM010E", New String() {"取引年月日"})
                    TxtMenuYear.Focus()
                    Exit Sub
                End If
                Dim _TxtHidukeDate As Date = Nothing
                ' FormatDate builds the Date that is compared against the period and lock dates
                ' below.
                _TxtHidukeDate = FormatDate(year, month, day)
                ' Accepted range is from Kaiszndksete_date through add3Month applied to
                ' Kaikkknend_date, inclusive at both ends. The MONEY stage later tests the same
                ' date against Kaikkknend_date without the extension.
                If _TxtHidukeDate < _khnjhTbl.Kaiszndksete_date.Value OrElse _TxtHidukeDate > commonPlayer.add3Month(_khnjhTbl.Kaikkknend_date.Value) Then
                    BRAMsgBox.Show(Me, "AZM017E", New String() {"取引年月日"})
                    TxtMenuYear.Focus()
                    Exit Sub
                End If
                ' Up to three locked periods are tested only when Nyryklock_flg is set. Each
                ' period counts only when its start date HasValue, and both bounds are inclusive.
                ' A date inside any one of them is rejected with AZM012E.
                If _nyryklockTbl.Nyryklock_flg Then
                    If (_nyryklockTbl.Kkn1str_date.HasValue AndAlso _TxtHidukeDate >= _nyryklockTbl.Kkn1str_date.Value AndAlso _TxtHidukeDate <= _nyryklockTbl.Kkn1end_date.Value) OrElse (_nyryklockTbl.Kkn2str_date.HasValue AndAlso _TxtHidukeDate >= _nyryklockTbl.Kkn2str_date.Value AndAlso _TxtHidukeDate <= _nyryklockTbl.Kkn2end_date.Value) OrElse (_nyryklockTbl.Kkn3str_date.HasValue AndAlso _TxtHidukeDate >= _nyryklockTbl.Kkn3str_date.Value AndAlso _TxtHidukeDate <= _nyryklockTbl.Kkn3end_date.Value) Then
                        BRAMsgBox.Show(Me, "AZM012E", New String() {"取引年月日"})
                        TxtMenuYear.Focus()
                        Exit Sub
                    End If
                End If
                ' With no templates loaded there is nothing to choose at the next stage, so the
                ' date is refused even though it is valid.
                If _mnnyrykTbl.Count = 0 Then
                    BRAMsgBox.Show(Me, "BIM003E", New String() {})
                    TxtMenuYear.Focus()
                    Exit Sub
                End If
                ' The accepted date is copied into TxtYear, TxtMonth and TxtDay before moving on.
                ' The Update and Show calls in this method pass 1 from TIME, 2 from TRHK_BR, 3
                ' from TRHK_NY, 4 from TRHK_HJKMK, 5 from TRHK_DTL, 6 from TRHK_DTL_HJKMK and 7
                ' from MONEY.
                TxtYear.Text = TxtMenuYear.Text
                TxtMonth.Text = TxtMenuMonth.Text
                TxtDay.Text = TxtMenuDay.Text
                _state = NCJConst.NCJ_MENU_STATE.TRHK_BR
                UpdateTrhkBrList(1)
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_BR Then
                ' Needs a selected row. With none selected, SelectedRows(0) throws and the Catch
                ' block logs and handles it.
                _trhkBrIndex = TblTrhkBrList.SelectedRows(0).Index
                trhk_kbn_list = New List(Of T005_mnnyryk)
                ' The LbcCode cell text must parse as an Integer, or Integer.Parse throws into the
                ' Catch block.
                _trhkBrNo = Integer.Parse(CType(TblTrhkBrList.SelectedRows(0).Cells("LbcCode").Value, String))
                ' Templates of the chosen Trhk_br_no, ordered by Mnnyryk_no, so Item(0) below is
                ' the lowest-numbered template.
                trhk_kbn_list = _mnnyrykTbl.Where(Function(s) s.Trhk_br_no = _trhkBrNo).Select(Function(d) d).OrderBy(Function(d) d.Mnnyryk_no).ToList
                Dim count As Integer = 0
                ' Counts templates with a Trhk_ny_mei. In VB a Nothing string compares equal to
                ' "", so templates with no value are not counted. Any count above zero routes to
                ' the TRHK_NY list.
                For i As Integer = 0 To trhk_kbn_list.Count - 1
                    If trhk_kbn_list.Item(i).Trhk_ny_mei <> "" Then
                        count += 1
                    End If
                Next
                If count > 0 Then
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_NY
                    UpdateTblTrhkNyList(2)
                Else
                    ' With no TRHK_NY step, at most one side is filled here, and Krkt goes first.
                    ' A side is filled only if it is not yet fixed and CheckKmkSame returns 1 for
                    ' it, using the first template's code.
                    If _krktKmkCdKbn = 0 AndAlso CheckKmkSame(trhk_kbn_list, 1) = 1 Then
                        ' A failing CheckKmkCd exits before any state change, so the user stays on
                        ' the TRHK_BR list with BIM002E.
                        If Not CheckKmkCd(trhk_kbn_list.Item(0).Krkt_kmk_cd) Then
                            BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                            Exit Sub
                        End If
                        TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = trhk_kbn_list.Item(0).Krkt_kmk_cd
                        ' A Nothing name is stored as "" so the cell never holds Nothing.
                        ' GetKmkMei is called a second time to get the value that is stored.
                        If GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd)
                        End If
                        ' _krktKmkCdKbn = 1 marks the Krkt code as fixed, and _krksKmkKbn records
                        ' which side was fixed last (1 or 2). _krKbn(0) = 1 later stops TRHK_DTL
                        ' tests from asking again for a Krkt sub code.
                        _krktKmkCdKbn = 1
                        _krksKmkKbn = 1
                        _krKbn(0) = 1
                    ElseIf _ksktKmkCdKbn = 0 AndAlso CheckKmkSame(trhk_kbn_list, 2) = 1 Then
                        If Not CheckKmkCd(trhk_kbn_list.Item(0).Kskt_kmk_cd) Then
                            BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                            Exit Sub
                        End If
                        TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = trhk_kbn_list.Item(0).Kskt_kmk_cd
                        If GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd)
                        End If
                        _ksktKmkCdKbn = 1
                        _krksKmkKbn = 2
                        _ksKbn(0) = 1
                    End If

                    ' Routing is decided apart from the fill above. Example: if CheckKmkSame(list,
                    ' 1) = 1 and the first Krkt code has GetHjKmkUmuKbn = 1, the state becomes
                    ' TRHK_HJKMK for side 1 via UpdateTblTrhkHjKmkList(1, 2). Otherwise side 2 is
                    ' tested the same way, and failing both the route goes to TRHK_DTL.
                    If CheckKmkSame(trhk_kbn_list, 1) = 1 AndAlso GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Krkt_kmk_cd) = 1 Then
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        ' Exactly one of _krKbn(0) and _ksKbn(0) is set, telling later stages
                        ' which side's sub code comes from the TRHK_HJKMK list.
                        _krKbn(0) = 1
                        _ksKbn(0) = 0
                        UpdateTblTrhkHjKmkList(1, 2)
                    ElseIf CheckKmkSame(trhk_kbn_list, 2) = 1 AndAlso GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Kskt_kmk_cd) = 1 Then
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        _ksKbn(0) = 1
                        _krKbn(0) = 0
                        UpdateTblTrhkHjKmkList(2, 2)
                    Else
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                        UpdateTblTrhkDtlList(2)
                    End If
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_NY Then
                ' Filters on both the Trhk_br_no chosen earlier and the Trhk_ny_no chosen now, so
                ' TRHK_BR must have run first.
                _trhkNyIndex = TblTrhkNyList.SelectedRows(0).Index
                _trhkNyNo = Integer.Parse(CType(TblTrhkNyList.SelectedRows(0).Cells("LbcCode").Value, String))
                trhk_kbn_list = New List(Of T005_mnnyryk)
                trhk_kbn_list = _mnnyrykTbl.Where(Function(s) s.Trhk_br_no = _trhkBrNo AndAlso s.Trhk_ny_no = _trhkNyNo).Select(Function(d) d).OrderBy(Function(d) d.Mnnyryk_no).ToList
                ' A single template fixes both sides at once. Both codes must pass CheckKmkCd
                ' before anything is written.
                If trhk_kbn_list.Count = 1 Then
                    If Not CheckKmkCd(trhk_kbn_list.Item(0).Krkt_kmk_cd) OrElse Not CheckKmkCd(trhk_kbn_list.Item(0).Kskt_kmk_cd) Then
                        BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                        Exit Sub
                    End If
                    If Not CheckKmkCd(trhk_kbn_list.Item(0).Kskt_kmk_cd) OrElse Not CheckKmkCd(trhk_kbn_list.Item(0).Kskt_kmk_cd) Then
                        BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                        Exit Sub
                    End If
                    TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = trhk_kbn_list.Item(0).Krkt_kmk_cd
                    If GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd)
                    End If
                    TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = trhk_kbn_list.Item(0).Kskt_kmk_cd
                    If GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd)
                    End If
                    ' Both sides are now fixed, and all four sub-code cells are blanked so values
                    ' from an earlier pass do not remain.
                    _krktKmkCdKbn = 1
                    _ksktKmkCdKbn = 1
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""

                    ' Krkt has priority. The Kskt sub-code list is shown only when the Krkt code
                    ' has none.
                    If GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Krkt_kmk_cd) = 1 Then
                        _krKbn(0) = 1
                        _ksKbn(0) = 0
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        UpdateTblTrhkHjKmkList(1, 3)
                    ElseIf GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Kskt_kmk_cd) = 1 Then
                        _ksKbn(0) = 1
                        _krKbn(0) = 0
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        UpdateTblTrhkHjKmkList(2, 3)
                    Else
                        ' With no sub codes and a blank Trhk_dtl_mei, the detail stage is skipped.
                        ' ShowNextView runs only if CheckSelectedKamoku accepts the list, and
                        ' _state is not changed in this path.
                        If NXStringUtil.Trim(trhk_kbn_list.Item(0).Trhk_dtl_mei) = "" Then
                            If CheckSelectedKamoku(trhk_kbn_list) Then
                                ShowNextView(trhk_kbn_list)
                            End If
                        Else
                            _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                            UpdateTblTrhkDtlList(3)
                        End If
                    End If
                Else
                    ' With several templates, CheckKmkCd is applied only to the side CheckKmkSame
                    ' reports as 1, checking Krkt first.
                    If CheckKmkSame(trhk_kbn_list, 1) = 1 Then
                        If Not CheckKmkCd(trhk_kbn_list.Item(0).Krkt_kmk_cd) Then
                            BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                            Exit Sub
                        End If
                    ElseIf CheckKmkSame(trhk_kbn_list, 2) = 1 Then
                        If Not CheckKmkCd(trhk_kbn_list.Item(0).Kskt_kmk_cd) Then
                            BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                            Exit Sub
                        End If
                    End If
                    ' Only the side sent to TRHK_HJKMK has its code written and its sub-code cells
                    ' blanked. The other side is left for a later stage.
                    If CheckKmkSame(trhk_kbn_list, 1) = 1 AndAlso GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Krkt_kmk_cd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = trhk_kbn_list.Item(0).Krkt_kmk_cd
                        If GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd)
                        End If
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = ""
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                        _krktKmkCdKbn = 1
                        _krksKmkKbn = 1
                        _krKbn(0) = 1
                        _ksKbn(0) = 0
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        UpdateTblTrhkHjKmkList(1, 3)
                    ElseIf CheckKmkSame(trhk_kbn_list, 2) = 1 AndAlso GetHjKmkUmuKbn(trhk_kbn_list.Item(0).Kskt_kmk_cd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = trhk_kbn_list.Item(0).Kskt_kmk_cd
                        If GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd)
                        End If
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = ""
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                        _ksktKmkCdKbn = 1
                        _krksKmkKbn = 2
                        _ksKbn(0) = 1
                        _krKbn(0) = 0
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK
                        UpdateTblTrhkHjKmkList(2, 3)
                    Else
                        ' Neither side needs a sub-code list, so each side for which CheckKmkSame
                        ' returns 1 is filled. Example: both return 1, so both cells are filled
                        ' and _krksKmkKbn ends as 2.
                        If CheckKmkSame(trhk_kbn_list, 1) = 1 Then
                            TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = trhk_kbn_list.Item(0).Krkt_kmk_cd
                            If GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd) Is Nothing Then
                                TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
                            Else
                                TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Krkt_kmk_cd)
                            End If
                            _krktKmkCdKbn = 1
                            _krksKmkKbn = 1
                        End If
                        If CheckKmkSame(trhk_kbn_list, 2) = 1 Then
                            TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = trhk_kbn_list.Item(0).Kskt_kmk_cd
                            If GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd) Is Nothing Then
                                TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
                            Else
                                TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(trhk_kbn_list.Item(0).Kskt_kmk_cd)
                            End If
                            _ksktKmkCdKbn = 1
                            _krksKmkKbn = 2
                        End If
                        _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                        UpdateTblTrhkDtlList(3)
                    End If
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_HJKMK Then
                ' The sub code is kept as a string, with no numeric parse, unlike the other list
                ' codes.
                _trhkHjkmkIndex = TblTrhkHjKmkList.SelectedRows(0).Index
                _trhkHjkmkCd = CType(TblTrhkHjKmkList.SelectedRows(0).Cells("LbcCode").Value, String)
                ' A zero _trhkNyNo is raised to 1 before filtering, so the rows with Trhk_ny_no =
                ' 1 are used.
                If _trhkNyNo = 0 Then
                    _trhkNyNo += 1
                End If
                Dim sub_trhk_kbn_list As New List(Of T005_mnnyryk)
                sub_trhk_kbn_list = _mnnyrykTbl.Where(Function(s) s.Trhk_br_no = _trhkBrNo AndAlso s.Trhk_ny_no = _trhkNyNo).Select(Function(d) d).OrderBy(Function(d) d.Mnnyryk_no).ToList
                ' Both codes come from the first matching template, not from row 0 of the grid.
                krktKmkCd = sub_trhk_kbn_list.Item(0).Krkt_kmk_cd
                ksktKmkCd = sub_trhk_kbn_list.Item(0).Kskt_kmk_cd

                ' A nonblank Trhk_dtl_mei means a detail stage follows. The chosen sub code goes
                ' to the first fixed side whose code has sub codes, Krkt before Kskt.
                If sub_trhk_kbn_list.Item(0).Trhk_dtl_mei <> "" Then
                    If _krktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(krktKmkCd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = _trhkHjkmkCd
                        If GetHjKmkMei(krktKmkCd, _trhkHjkmkCd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = GetHjKmkMei(krktKmkCd, _trhkHjkmkCd)
                        End If
                    ElseIf _ksktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(ksktKmkCd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = _trhkHjkmkCd
                        If GetHjKmkMei(ksktKmkCd, _trhkHjkmkCd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = GetHjKmkMei(ksktKmkCd, _trhkHjkmkCd)
                        End If
                    End If
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL
                    UpdateTblTrhkDtlList(4)
                Else
                    ' With no detail stage, all four sub-code cells are cleared first. The
                    ' selection is then written to one side, and the other side's code decides
                    ' between TRHK_DTL_HJKMK and MONEY.
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = ""
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                    If _krktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(krktKmkCd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = _trhkHjkmkCd
                        If GetHjKmkMei(krktKmkCd, _trhkHjkmkCd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = GetHjKmkMei(krktKmkCd, _trhkHjkmkCd)
                        End If
                        If GetHjKmkUmuKbn(ksktKmkCd) = 1 Then
                            ' _ksKbn(1) = 1 tells the TRHK_DTL_HJKMK stage to write its selection
                            ' to the Kskt sub-code cells.
                            _ksKbn(1) = 1
                            _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK
                            UpdateTblTrhkDtlHjKmkList(2, 4)
                        Else
                            _state = NCJConst.NCJ_MENU_STATE.MONEY
                            UpdateGrpMoney(4)
                        End If
                    ElseIf _ksktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(ksktKmkCd) = 1 Then
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = _trhkHjkmkCd
                        If GetHjKmkMei(ksktKmkCd, _trhkHjkmkCd) Is Nothing Then
                            TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                        Else
                            TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = GetHjKmkMei(ksktKmkCd, _trhkHjkmkCd)
                        End If
                        If GetHjKmkUmuKbn(krktKmkCd) = 1 Then
                            _krKbn(1) = 1
                            _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK
                            UpdateTblTrhkDtlHjKmkList(1, 4)
                        Else
                            _state = NCJConst.NCJ_MENU_STATE.MONEY
                            UpdateGrpMoney(4)
                        End If
                    End If
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL Then
                ' Index and code of the chosen detail row are stored in the form fields
                ' _trhkDtlIndex and _trhkDtlNo.
                _trhkDtlIndex = TblTrhkDtlList.SelectedRows(0).Index
                _trhkDtlNo = Integer.Parse(CType(TblTrhkDtlList.SelectedRows(0).Cells("LbcCode").Value, String))
                Dim sub_trhk_kbn_list As New List(Of T005_mnnyryk)
                ' The detail template is chosen by type, content and the selected Trhk_dtl_no,
                ' so all three earlier selections must still be set.
                sub_trhk_kbn_list = _mnnyrykTbl.Where(Function(s) s.Trhk_br_no = _trhkBrNo AndAlso s.Trhk_ny_no = _trhkNyNo AndAlso s.Trhk_dtl_no = _trhkDtlNo).Select(Function(d) d).OrderBy(Function(d) d.Mnnyryk_no).ToList
                krktKmkCd = sub_trhk_kbn_list.Item(0).Krkt_kmk_cd
                ksktKmkCd = sub_trhk_kbn_list.Item(0).Kskt_kmk_cd
                ' Fills the side that is not yet fixed from the detail template. If Krkt is fixed,
                ' Kskt is written here even when it was already set, because the Krkt test comes
                ' first.
                If _krktKmkCdKbn = 1 Then
                    If Not CheckKmkCd(sub_trhk_kbn_list.Item(0).Kskt_kmk_cd) Then
                        BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                        Exit Sub
                    End If
                    TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value = sub_trhk_kbn_list.Item(0).Kskt_kmk_cd
                    If GetKmkMei(sub_trhk_kbn_list.Item(0).Kskt_kmk_cd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value = GetKmkMei(sub_trhk_kbn_list.Item(0).Kskt_kmk_cd)
                    End If

                    _ksktKmkCdKbn = 1
                ElseIf _ksktKmkCdKbn = 1 Then
                    If Not CheckKmkCd(sub_trhk_kbn_list.Item(0).Krkt_kmk_cd) Then
                        BRAMsgBox.Show(Me, "BIM002E", New String() {"該当科目"})
                        Exit Sub
                    End If
                    TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value = sub_trhk_kbn_list.Item(0).Krkt_kmk_cd
                    If GetKmkMei(sub_trhk_kbn_list.Item(0).Krkt_kmk_cd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value = GetKmkMei(sub_trhk_kbn_list.Item(0).Krkt_kmk_cd)
                    End If
                    _krktKmkCdKbn = 1
                End If
                ' Codes are re-read from the grid so they include codes fixed at earlier stages,
                ' not just this template's.
                krktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
                ksktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
                ' A TRHK_DTL_HJKMK step is needed only for a side whose sub code was not already
                ' chosen at TRHK_HJKMK. Example: Krkt chosen there leaves _krKbn(0) = 1, so only
                ' the Kskt side is tested.
                If _krktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(krktKmkCd) = 1 AndAlso _krKbn(0) = 0 Then
                    _krKbn(1) = 1
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK
                    UpdateTblTrhkDtlHjKmkList(1, 5)
                ElseIf _ksktKmkCdKbn = 1 AndAlso GetHjKmkUmuKbn(ksktKmkCd) = 1 AndAlso _ksKbn(0) = 0 Then
                    _ksKbn(1) = 1
                    _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK
                    UpdateTblTrhkDtlHjKmkList(2, 5)
                Else
                    _state = NCJConst.NCJ_MENU_STATE.MONEY
                    UpdateGrpMoney(5)
                End If
            ElseIf _state = NCJConst.NCJ_MENU_STATE.TRHK_DTL_HJKMK Then
                ' The selection goes to the side flagged by _krKbn(1) or _ksKbn(1), Krkt first.
                ' The flow then always moves on to MONEY.
                _trhkDtlHjkmkIndex = TblTrhkDtlHjKmkList.SelectedRows(0).Index
                _trhkDtlHjkmkCd = CType(TblTrhkDtlHjKmkList.SelectedRows(0).Cells("LbcCode").Value, String)
                krktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
                ksktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
                If _krKbn(1) = 1 Then
                    TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value = _trhkDtlHjkmkCd
                    If GetHjKmkMei(krktKmkCd, _trhkDtlHjkmkCd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkMei").Value = GetHjKmkMei(krktKmkCd, _trhkDtlHjkmkCd)
                    End If
                ElseIf _ksKbn(1) = 1 Then
                    TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value = _trhkDtlHjkmkCd
                    If GetHjKmkMei(ksktKmkCd, _trhkDtlHjkmkCd) Is Nothing Then
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = ""
                    Else
                        TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkMei").Value = GetHjKmkMei(ksktKmkCd, _trhkDtlHjkmkCd)
                    End If
                End If
                _state = NCJConst.NCJ_MENU_STATE.MONEY
                UpdateGrpMoney(6)
            ElseIf _state = NCJConst.NCJ_MENU_STATE.MONEY Then
                _enable = False
                Dim money As String = NXStringUtil.Trim(TxtMoney.Text)
                ' The amount follows the same rules as the date parts: blank shows AZM000E, and
                ' non-numeric is cleared with no message.
                If money.Length = 0 Then
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"金額"})
                    TxtMoney.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(money) Then
                    TxtMoney.Text = Nothing
                    TxtMoney.Focus()
                    Exit Sub
                End If
                ' The same trimmed amount goes into both money cells.
                TblMenuNyryList.Rows(0).Cells("LbcKrktMoney").Value = NXStringUtil.Trim(TxtMoney.Text)
                TblMenuNyryList.Rows(0).Cells("LbcKsktMoney").Value = NXStringUtil.Trim(TxtMoney.Text)
                Dim _TxtHidukeDate As Date = Nothing
                Dim year As String = NXStringUtil.Trim(TxtMenuYear.Text)
                Dim month As String = NXStringUtil.Trim(TxtMenuMonth.Text)
                Dim day As String = NXStringUtil.Trim(TxtMenuDay.Text)
                ' The date is rebuilt from the menu fields that were validated at the TIME stage.
                _TxtHidukeDate = FormatDate(year, month, day)
                ' A date within Kaiszndksete_date..Kaikkknend_date uses the Tndshhiz settings. A
                ' date in the extra three months accepted at TIME uses the Jndshhiz settings
                ' instead.
                If _TxtHidukeDate >= _khnjhTbl.Kaiszndksete_date.Value AndAlso _TxtHidukeDate <= _khnjhTbl.Kaikkknend_date.Value Then
                    If _khnjhTbl.Tndshhiz_flg = True Then
                        ' Kbn 1 always goes to the Krkt tax-class list. Kbn 2 decides by the
                        ' Knikz_flg of each side's code in _knjkmkTbl, testing Krkt first, then
                        ' Kskt, and otherwise going to SUMMARY.
                        If _khnjhTbl.Tndshhiz_kbn = 1 Then
                            _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                            InitTblKrktzKbnList()
                            ShowTblKrktzKbnList(7)
                        ElseIf _khnjhTbl.Tndshhiz_kbn = 2 Then
                            krktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
                            Dim sub_T002_knjkmk_list_krktKmk As New List(Of T002_knjkmk)
                            ' The (0) index below throws if _knjkmkTbl has no row for the code,
                            ' and the Catch block reports it.
                            sub_T002_knjkmk_list_krktKmk = _knjkmkTbl.Where(Function(s) s.Kmk_cd = krktKmkCd).Select(Function(d) d).ToList
                            ksktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
                            Dim sub_T002_knjkmk_list_ksktKmk As New List(Of T002_knjkmk)
                            sub_T002_knjkmk_list_ksktKmk = _knjkmkTbl.Where(Function(s) s.Kmk_cd = ksktKmkCd).Select(Function(d) d).ToList
                            If sub_T002_knjkmk_list_krktKmk(0).Knikz_flg = True Then
                                _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                                InitTblKrktzKbnList()
                                ShowTblKrktzKbnList(7)
                            ElseIf sub_T002_knjkmk_list_ksktKmk(0).Knikz_flg = True Then
                                _state = NCJConst.NCJ_MENU_STATE.KSKTZ_KBN
                                InitTblKsktzKbnList()
                                ShowTblKsktzKbnList(7)
                            Else
                                _state = NCJConst.NCJ_MENU_STATE.SUMMARY
                                UpdateGrpSummary(7)
                            End If
                        End If
                    Else
                        ' With Tndshhiz_flg off, no tax-class step is shown and the flow goes
                        ' straight to SUMMARY.
                        _state = NCJConst.NCJ_MENU_STATE.SUMMARY
                        UpdateGrpSummary(7)
                    End If
                ElseIf _khnjhTbl.Jndshhiz_flg = True Then
                    ' Same rule as the Tndshhiz branch, driven by Jndshhiz_kbn.
                    If _khnjhTbl.Jndshhiz_kbn = 1 Then
                        _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                        InitTblKrktzKbnList()
                        ShowTblKrktzKbnList(7)
                    ElseIf _khnjhTbl.Jndshhiz_kbn = 2 Then

                        krktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
                        Dim sub_T002_knjkmk_list_krktKmk As New List(Of T002_knjkmk)
                        sub_T002_knjkmk_list_krktKmk = _knjkmkTbl.Where(Function(s) s.Kmk_cd = krktKmkCd).Select(Function(d) d).ToList
                        ksktKmkCd = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
                        Dim sub_T002_knjkmk_list_ksktKmk As New List(Of T002_knjkmk)
                        sub_T002_knjkmk_list_ksktKmk = _knjkmkTbl.Where(Function(s) s.Kmk_cd = ksktKmkCd).Select(Function(d) d).ToList
                        If sub_T002_knjkmk_list_krktKmk(0).Knikz_flg = True Then
                            _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN
                            InitTblKrktzKbnList()
                            ShowTblKrktzKbnList(7)
                        ElseIf sub_T002_knjkmk_list_ksktKmk(0).Knikz_flg = True Then
                            _state = NCJConst.NCJ_MENU_STATE.KSKTZ_KBN
                            InitTblKsktzKbnList()
                            ShowTblKsktzKbnList(7)
                        Else
                            _state = NCJConst.NCJ_MENU_STATE.SUMMARY
                            UpdateGrpSummary(7)
                        End If
                    End If


                Else
                    ' Reached when the date is outside the base period and Jndshhiz_flg is off.
                    _state = NCJConst.NCJ_MENU_STATE.SUMMARY
                    UpdateGrpSummary(7)
                End If

            ElseIf _state = NCJConst.NCJ_MENU_STATE.KRKTZ_KBN Then
                _enable = False
                ' Handling of the tax-class stages is delegated to separate Subs.
                SubBtnMenuNextKarikataZeikubun_Click()
            ElseIf _state = NCJConst.NCJ_MENU_STATE.KSKTZ_KBN Then
                _enable = False
                SubBtnMenuNextKashikataZeikubun_Click()
            ElseIf _state = NCJConst.NCJ_MENU_STATE.SUMMARY Then
                _enable = False
                ' The untrimmed text is kept in _summary, while the grid cell gets the trimmed
                ' text.
                _summary = TxtSummary.Text
                Dim commonPlayer2 As New NichijouCommonPLayer
                ' Text that IsStringSurrogate flags is refused with AZM022E, and the user stays on
                ' SUMMARY.
                If commonPlayer2.IsStringSurrogate(_summary) Then
                    BRAMsgBox.Show(Me, "AZM022E", New String() {})
                    Exit Sub
                Else
                    _state = NCJConst.NCJ_MENU_STATE.CONFIRM
                    UpdatePnlConfirm()
                    ' The summary cell is written after UpdatePnlConfirm has run.
                    TblMenuNyryList.Rows(0).Cells("LbcSummary").Value = NXStringUtil.Trim(TxtSummary.Text)
                End If
            End If
            ' Skipped on any Exit Sub, so a failed validation leaves the button as it was.
            BtnZeikuritsu.Enabled = _enable

        Catch ex As Exception
            ' Errors are logged with ZZM499E and then handed to BRAExceptionHandler. Finally
            ' writes METHOD_END on every path, including Exit Sub.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
