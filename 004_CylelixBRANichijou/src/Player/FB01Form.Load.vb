' Fills a search-condition screen when it opens and keeps its start-account fields consistent
' afterwards. The Load handler reads a saved condition object, master tables, a code table and a
' caller screen ID from BRASession. It writes each saved value into its control or falls back to a
' default, and binds four combo boxes to slices of the code table picked by category. Fields set
' there (_fb01List, _khnJhTbl, _knjKmkTbl, _gamenID) stay on the form. The account picker button
' hands _knjKmkTbl to a modal child dialog through the session and reads the choice back the same
' way.
Imports System.Reflection

Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Printing

Namespace Player
    Partial Public Class FB01Form
        Inherits BRABaseForm

        ''' <summary>
        ''' Every step sits in one Try, so a failure at any point (for example an unparsable date or
        ''' amount) stops the filling there and leaves later controls at their designer values. The
        ''' failure is logged and passed to BRAExceptionHandler, and the end log is always written
        ''' by Finally.
        ''' </summary>
        Private Sub FB01Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Dim MethodName As String = MethodBase.GetCurrentMethod.Name

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                'パラメータ1受取
                If BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                    ' When nothing was saved, a fresh FB01List is used, and the controls take the
                    ' defaults below wherever its properties are empty.
                    _fb01List = New FB01List
                Else
                    _fb01List = BRASession.GetAttribute("NCJ.IF_FB01List")
                End If

                ' These session values are read without a null check; _khnJhTbl and cdTbl are
                ' dereferenced further down, so a missing entry raises an exception that ends in
                ' the Catch.
                _khnJhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")
                _knjKmkTbl = BRASession.GetAttribute("NCJ.IF_KnjkmkTbl")
                Dim cdTbl As List(Of T006_cd) = BRASession.GetAttribute("NCJ.IF_CdTbl")
                _gamenID = BRASession.GetAttribute("NCJ.IF_GamenID")
                _selectFlag = False


                ' Each part of the period comes from the saved condition if present, otherwise
                ' from the matching part of the period start date in _khnJhTbl. The integer is
                ' written as text without padding, so April gives "4", not "04".
                If _fb01List.KkStartYear Is Nothing Then
                    TxtKkStartYear.Text = Convert.ToDateTime(_khnJhTbl.Kaiszndksete_date).Year
                Else
                    TxtKkStartYear.Text = Trim(_fb01List.KkStartYear)
                End If

                If _fb01List.KkStartMonth Is Nothing Then
                    TxtKkStartMonth.Text = Convert.ToDateTime(_khnJhTbl.Kaiszndksete_date).Month
                Else
                    TxtKkStartMonth.Text = Trim(_fb01List.KkStartMonth)
                End If

                If _fb01List.KkStartDay Is Nothing Then
                    TxtKkStartDay.Text = Convert.ToDateTime(_khnJhTbl.Kaiszndksete_date).Day
                Else
                    TxtKkStartDay.Text = Trim(_fb01List.KkStartDay)
                End If

                ' The end parts follow the same rule but default from the period end date.
                If _fb01List.KkEndYear Is Nothing Then
                    TxtKkEndYear.Text = Convert.ToDateTime(_khnJhTbl.Kaikkknend_date).Year
                Else
                    TxtKkEndYear.Text = Trim(_fb01List.KkEndYear)
                End If

                If _fb01List.KkEndMonth Is Nothing Then
                    TxtKkEndMonth.Text = Convert.ToDateTime(_khnJhTbl.Kaikkknend_date).Month
                Else
                    TxtKkEndMonth.Text = Trim(_fb01List.KkEndMonth)
                End If

                If _fb01List.KkEndDay Is Nothing Then
                    TxtKkEndDay.Text = Convert.ToDateTime(_khnJhTbl.Kaikkknend_date).Day
                Else
                    TxtKkEndDay.Text = Trim(_fb01List.KkEndDay)
                End If

                ' The slip number range has no default and stays blank unless a value was saved.
                If _fb01List.DnpyNoStart Is Nothing Then
                    TxtDnpyNoStart.Text = ""
                Else
                    TxtDnpyNoStart.Text = Trim(_fb01List.DnpyNoStart)
                End If

                If _fb01List.DnpyNoEnd Is Nothing Then
                    TxtDnpyNoEnd.Text = ""
                Else
                    TxtDnpyNoEnd.Text = Trim(_fb01List.DnpyNoEnd)
                End If

                ' Only code rows of category "D38" are offered, in insertion-date order. The combo
                ' shows Out_cd and stores In_cd, the same binding used for the D53, D64 and D69
                ' combos below.
                Dim cds = (From c In cdTbl
                           Where c.Cd_syu = "D38"
                           Order By c.Ins_date).Select(Function(c) c).ToList


                CmbKsSwkSelect.DataSource = cds
                CmbKsSwkSelect.DisplayMember = "Out_cd"
                CmbKsSwkSelect.ValueMember = "In_cd"

                ' VB Trim returns an empty string for Nothing, so the trimmed comparison already
                ' covers a missing value and index 0 is picked. A saved value such as "1" is
                ' padded to "1    " before SelectedValue is set, because selection matches the
                ' stored In_cd value exactly.
                If String.Equals(Trim(_fb01List.KsSwkSelect), "") OrElse _fb01List.KsSwkSelect Is Nothing Then
                    CmbKsSwkSelect.SelectedIndex = 0
                Else
                    CmbKsSwkSelect.SelectedValue = _fb01List.KsSwkSelect.PadRight(5, " ")
                End If

                ' With no saved start account, a caller ID beginning "BC01" routes to
                ' SetFromBC01ToFB01Form. An ID shorter than four characters makes Substring throw
                ' into the Catch.
                If String.Equals(_fb01List.KjKmkCodeStart, "") OrElse _fb01List.KjKmkCodeStart Is Nothing Then
                    '20250603
                    If String.Equals(_gamenID.Substring(0, 4), "BC01") Then
                        SetFromBC01ToFB01Form(_gamenID)

                    Else
                        TxtKjKmkCodeStart.Text = ""
                    End If
                Else
                    TxtKjKmkCodeStart.Text = Trim(_fb01List.KjKmkCodeStart)
                End If

                ' For BC01 callers the name label is left as SetFromBC01ToFB01Form set it; that
                ' method cleared it only for the five IDs it knows.
                If String.Equals(Trim(_fb01List.KjKmkCodeStart), "") OrElse _fb01List.KjKmkCodeStart Is Nothing Then
                    '20250603
                    If String.Equals(_gamenID.Substring(0, 4), "BC01") Then

                    Else
                        LblKjKmkNameStart.Text = ""
                    End If
                Else

                    LblKjKmkNameStart.Text = Trim(_fb01List.KjKmkNameStart)
                End If

                If _fb01List.KjKmkHjCodeStart Is Nothing Then
                    TxtKjKmkHjCodeStart.Text = ""
                Else
                    TxtKjKmkHjCodeStart.Text = Trim(_fb01List.KjKmkHjCodeStart)
                End If

                ' A sub-account code can only be entered once a main account code is present.
                ' BtnKjKmkStart_Click enables the box again and TxtKjKmkCodeStart_LostFocus
                ' disables it for short codes.
                If String.Equals(TxtKjKmkCodeStart.Text, "") Then
                    TxtKjKmkHjCodeStart.Enabled = False
                End If


                ' The sub-account name is shown only when both a saved name and a main account
                ' code exist, so a restored sub name never appears without its account.
                If String.Equals(Trim(_fb01List.KjKmkHjNameStart), "") OrElse String.Equals(TxtKjKmkCodeStart.Text, "") Then
                    LblKjKmkHjNameStart.Text = ""

                Else
                    LblKjKmkHjNameStart.Text = Trim(_fb01List.KjKmkHjNameStart)

                End If

                ' For BC01 callers the end boxes are not touched here. SetFromBC01ToFB01Form
                ' cleared them only if it ran above, which requires the start code to be blank as
                ' well.
                If String.Equals(Trim(_fb01List.KjKmkCodeEnd), "") OrElse _fb01List.KjKmkCodeEnd Is Nothing Then
                    '20250603
                    If String.Equals(_gamenID.Substring(0, 4), "BC01") Then
                    Else
                        TxtKjKmkCodeEnd.Text = ""
                    End If

                Else
                    TxtKjKmkCodeEnd.Text = Trim(_fb01List.KjKmkCodeEnd)
                End If

                If String.Equals(Trim(_fb01List.KjKmkCodeEnd), "") OrElse _fb01List.KjKmkCodeEnd Is Nothing Then
                    '20250603
                    If String.Equals(_gamenID.Substring(0, 4), "BC01") Then
                    Else
                        LblKjKmkNameEnd.Text = ""
                    End If

                Else
                    LblKjKmkNameEnd.Text = Trim(_fb01List.KjKmkNameEnd)
                End If

                If _fb01List.KjKmkHjCodeEnd Is Nothing Then
                    TxtKjKmkHjCodeEnd.Text = ""
                Else
                    TxtKjKmkHjCodeEnd.Text = Trim(_fb01List.KjKmkHjCodeEnd)

                End If

                ' Same rule as the start side: without an end account code, the end sub-account
                ' box is locked.
                If String.Equals(TxtKjKmkCodeEnd.Text, "") Then
                    TxtKjKmkHjCodeEnd.Enabled = False
                End If

                ' Unlike the start side, the end sub-account name depends only on whether its code
                ' box is empty.
                If String.Equals(TxtKjKmkHjCodeEnd.Text, "") Then
                    LblKjKmkHjNameEnd.Text = ""
                Else
                    LblKjKmkHjNameEnd.Text = Trim(_fb01List.KjKmkHjNameEnd)

                End If

                Dim kjKmks = (From c In cdTbl
                            Where c.Cd_syu = "D53"
                            Order By c.Ins_date).Select(Function(c) c).ToList

                CmbKjKmkFskKbn.DataSource = kjKmks
                CmbKjKmkFskKbn.DisplayMember = "Out_cd"
                CmbKjKmkFskKbn.ValueMember = "In_cd"


                ' Category D53 selection follows the same blank-or-padded rule as the D38 combo.
                If String.Equals(Trim(_fb01List.KjKmkFskKbn), "") OrElse _fb01List.KjKmkFskKbn Is Nothing Then
                    CmbKjKmkFskKbn.SelectedIndex = 0
                Else
                    CmbKjKmkFskKbn.SelectedValue = _fb01List.KjKmkFskKbn.PadRight(5, " ")
                End If

                ' A saved amount must parse with Convert.ToDecimal, otherwise the exception ends
                ' the load in the Catch; a valid value is reformatted with digit grouping for
                ' display.
                If _fb01List.KngkStart Is Nothing OrElse String.Equals(_fb01List.KngkStart, "") Then
                    TxtKngkStart.Text = ""
                Else
                    TxtKngkStart.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Convert.ToDecimal(_fb01List.KngkStart))
                End If

                If _fb01List.KngkEnd Is Nothing OrElse String.Equals(_fb01List.KngkEnd, "") Then
                    TxtKngkEnd.Text = ""
                Else
                    TxtKngkEnd.Text = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", Convert.ToDecimal(_fb01List.KngkEnd))
                End If


                ' Items are cleared first because these two combos are filled by hand, not through
                ' DataSource.
                CmbSyhziKbnStart.Items.Clear()
                CmbSyhziKbnEnd.Items.Clear()

                Dim syohizeiKbnCds As IList(Of DisplayItem(Of ZeikubunCode))

                ' One list feeds both tax-category combos, and the same DisplayItem instances are
                ' added to each, so start and end offer identical choices.
                syohizeiKbnCds = New NichijouCommonPLayer().Create税区分ComboBoxListWithBlank(_available税区分CodeCollection)


                For Each syoCd As DisplayItem(Of ZeikubunCode) In syohizeiKbnCds
                    CmbSyhziKbnStart.Items.Add(syoCd)
                    CmbSyhziKbnEnd.Items.Add(syoCd)

                Next
                ' The flag on _khnJhTbl decides whether tax categories can be chosen. When it is
                ' set, a saved non-empty category is reselected, otherwise index 0. When it is not
                ' set, index 0 is forced and the combo locked, so any saved value is ignored.
                If _khnJhTbl.Tndshhiz_flg = True Then

                    If _fb01List.SyhziKbnStart.IsEmpty Then
                        CmbSyhziKbnStart.SelectedIndex = 0
                    Else
                        CmbSyhziKbnStart.SelectedItem = _fb01List.SyhziKbnStart
                    End If

                Else

                    CmbSyhziKbnStart.SelectedIndex = 0
                    CmbSyhziKbnStart.Enabled = False

                End If

                If _khnJhTbl.Tndshhiz_flg = True Then

                    If _fb01List.SyhziKbnEnd.IsEmpty Then
                        CmbSyhziKbnEnd.SelectedIndex = 0
                    Else
                        CmbSyhziKbnEnd.SelectedItem = _fb01List.SyhziKbnEnd
                    End If

                Else

                    CmbSyhziKbnEnd.SelectedIndex = 0
                    CmbSyhziKbnEnd.Enabled = False

                End If

                'combo
                Dim sohiKbnFsks = (From c In cdTbl
                                   Where c.Cd_syu = "D64"
                                   Order By c.Ins_date).Select(Function(c) c).ToList

                CmbSohiKbnFsk.DataSource = sohiKbnFsks
                CmbSohiKbnFsk.DisplayMember = "Out_cd"
                CmbSohiKbnFsk.ValueMember = "In_cd"

                ' The D64 combo follows the same flag. When the flag is off, a saved value is
                ' still shown, but the combo is locked.
                If _khnJhTbl.Tndshhiz_flg = True Then

                    If String.Equals(Trim(_fb01List.SohiKbnFsk), "") OrElse _fb01List.SohiKbnFsk Is Nothing Then
                        CmbSohiKbnFsk.SelectedIndex = 0
                    Else
                        CmbSohiKbnFsk.SelectedValue = _fb01List.SohiKbnFsk.PadRight(5, " ")
                    End If
                Else
                    ' VB compares a string with Nothing as with "", so an empty saved value is
                    ' skipped here as well.
                    If _fb01List.SohiKbnFsk <> Nothing Then
                        CmbSohiKbnFsk.SelectedValue = _fb01List.SohiKbnFsk.PadRight(5, " ")
                    End If

                    CmbSohiKbnFsk.Enabled = False
                End If

                ' Three option buttons describe the summary filter. When none is saved, "all" is
                ' checked as the default; otherwise "all" mirrors its saved flag.
                If _fb01List.TkyoSelectAll = False AndAlso _
                   _fb01List.TkyoSelectElse = False AndAlso _
                   _fb01List.KhkuSelect = False Then

                    RdiTkyoSelectAll.Checked = True

                Else

                    If _fb01List.TkyoSelectAll = True Then
                        RdiTkyoSelectAll.Checked = True
                    ElseIf _fb01List.TkyoSelectAll = False Then
                        RdiTkyoSelectAll.Checked = False
                    End If

                End If

                ' The free-text filter, its search button and its condition combo are usable only
                ' while the "else" option is on.
                If _fb01List.TkyoSelectElse = False Then
                    RdiTkySelectElse.Checked = False
                    TxtTkyoSelect.Enabled = False
                    BtnTkyoSsyo.Enabled = False
                    CmbTkyoSelectJken.Enabled = False
                ElseIf _fb01List.TkyoSelectElse = True Then
                    RdiTkySelectElse.Checked = True
                    TxtTkyoSelect.Enabled = True
                    BtnTkyoSsyo.Enabled = True
                    CmbTkyoSelectJken.Enabled = True
                    CmbTkyoSelectJken.Enabled = True

                End If

                If String.Equals(Trim(_fb01List.TkyoSelect), "") Then
                    TxtTkyoSelect.Text = ""
                Else
                    TxtTkyoSelect.Text = Trim(_fb01List.TkyoSelect)
                End If

                'combo
                Dim tkySelectJkens = (From c In cdTbl
                                   Where c.Cd_syu = "D69"
                                   Order By c.Ins_date).Select(Function(c) c).ToList

                CmbTkyoSelectJken.DataSource = tkySelectJkens
                CmbTkyoSelectJken.DisplayMember = "Out_cd"
                CmbTkyoSelectJken.ValueMember = "In_cd"

                ' Category D69; this value is trimmed before padding, so a saved "2  " becomes "2
                ' ".
                If String.Equals(Trim(_fb01List.TkyoSelectJken), "") OrElse _fb01List.TkyoSelectJken Is Nothing Then
                    CmbTkyoSelectJken.SelectedIndex = 0
                Else
                    CmbTkyoSelectJken.SelectedValue = Trim(_fb01List.TkyoSelectJken).PadRight(5, " ")
                End If

                ' This block runs last, so if both the "else" option and this one are saved as
                ' true, the text filter controls end up disabled.
                If _fb01List.KhkuSelect = True Then
                    RdiKhkuSelect.Checked = True
                    TxtTkyoSelect.Enabled = False
                    CmbTkyoSelectJken.Enabled = False
                    BtnTkyoSsyo.Enabled = False
                ElseIf _fb01List.KhkuSelect = False Then
                    RdiKhkuSelect.Checked = False
                End If

                TxtKkStartMonth.Focus()

                '予備項目にセレクトチェック用フラグを格納する
                BRASession.SetAttribute("NCJ.IF_SelectFlag", False)

            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Sub

        ''' <summary>
        ''' Clears the start and end account and sub-account boxes and labels when the caller is one
        ''' of five named BC01 screens. Any other ID, including other BC01 ones, leaves the controls
        ''' as they are. It is called from FB01Form_Load only when no start account is saved, and it
        ''' rethrows errors so that the Load handler's Catch reports them.
        ''' </summary>
        Private Sub SetFromBC01ToFB01Form(gamenID As String)
            Dim gamenidNow As String
            Dim MethodName As String = MethodBase.GetCurrentMethod.Name

            gamenidNow = gamenID

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                ' All five branches do the same thing; a new caller ID needs its own branch before
                ' its fields get cleared.
                If String.Equals(gamenidNow, "BC01_現金出納帳") Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                ElseIf String.Equals(gamenidNow, "BC01_当座預金出納帳") Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                ElseIf String.Equals(gamenidNow, "BC01_普通預金出納帳") Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                ElseIf String.Equals(gamenidNow, "BC01_売掛帳") Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                ElseIf String.Equals(gamenidNow, "BC01_買掛帳") Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkCodeEnd.Text = ""
                    LblKjKmkNameEnd.Text = ""
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""

                End If

            Catch
                ' The rethrow keeps the original stack trace, and Finally still writes the end
                ' log.
                Throw

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Sub


        ''' <summary>
        ''' Opens the account picker for the start account and writes the first chosen row into the
        ''' start code, name, sub-code and sub-name controls.
        ''' </summary>
        Private Sub BtnKjKmkStart_Click(sender As Object, e As EventArgs) Handles BtnKjKmkStart.Click
            Dim multiSelectResults As List(Of T002_knjkmk)
            Dim fg02Dialog As FG02Form
            Dim MethodName As String = MethodBase.GetCurrentMethod.Name

            Dim k_kmk_mei As List(Of String)

            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                '子画面DBのセッションに登録
                BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "FB01")
                ' These session values tell FG02Form who called it, the button kind, the start
                ' mode and which account list to show. The dialog returns its result in
                ' "NCJ.IF_FG02SelectedKmkList".
                BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
                BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)
                BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjKmkTbl)

                '子画面DBの起動
                fg02Dialog = New FG02Form
                ' ShowDialog blocks until the dialog closes, so the result is read only after the
                ' dialog has had the chance to store it.
                fg02Dialog.ShowDialog()

                'セッションの存在を確認する
                multiSelectResults = BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")

                ' No list means nothing was picked, and the controls stay unchanged. Only the
                ' first row is used; an empty list would make index 0 throw into the Catch.
                If multiSelectResults IsNot Nothing Then

                    ' A sub-account code of three spaces marks a main-account row, whose Kmk_mei
                    ' is the account name itself.
                    If String.Equals(multiSelectResults(0).Hj_kmk_cd, "   ") Then
                        'カーソルが科目名にあった場合
                        TxtKjKmkCodeStart.Text = multiSelectResults(0).Kmk_cd
                        LblKjKmkNameStart.Text = multiSelectResults(0).Kmk_mei
                        TxtKjKmkHjCodeStart.Text = ""
                        LblKjKmkHjNameStart.Text = ""
                        ' With no sub-account chosen, its code box is unlocked because an account
                        ' is now set.
                        TxtKjKmkHjCodeStart.Enabled = True

                    Else
                        'カーソルが補助科目にあった場合
                        k_kmk_mei = (From m In _knjKmkTbl
                                         Where m.Kmk_cd = multiSelectResults(0).Kmk_cd).Select(Function(c) c.Kmk_mei).ToList()

                        ' For a sub-account row, Kmk_mei holds the sub-account name, so the main
                        ' account name comes from the _knjKmkTbl lookup by Kmk_cd above. If no row
                        ' matches, k_kmk_mei(0) throws into the Catch.
                        TxtKjKmkCodeStart.Text = multiSelectResults(0).Kmk_cd
                        LblKjKmkNameStart.Text = k_kmk_mei(0)
                        TxtKjKmkHjCodeStart.Text = multiSelectResults(0).Hj_kmk_cd
                        LblKjKmkHjNameStart.Text = multiSelectResults(0).Kmk_mei
                        TxtKjKmkHjCodeStart.Enabled = True

                    End If

                    ' Focus moves on to the end account code for the next entry.
                    TxtKjKmkCodeEnd.Focus()

                End If

                ' The result is removed after reading so it is not still in the session when the
                ' button is next used. An exception above skips this removal.
                BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")


            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Sub

        ''' <summary>
        ''' Runs whenever the start code box loses focus, whether the code was typed or filled by
        ''' the picker.
        ''' </summary>
        Private Sub TxtKjKmkCodeStart_LostFocus(sender As Object, e As EventArgs) Handles TxtKjKmkCodeStart.LostFocus
            Dim MethodName As String = MethodBase.GetCurrentMethod.Name


            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)

                ' Codes shorter than three characters count as no account. For example, "12"
                ' clears the code, name and sub-account fields and locks the sub-code box, the
                ' same state Load sets for a blank code. Codes of three or more characters are
                ' kept without further checks here.
                If TxtKjKmkCodeStart.Text.Length < 3 Then

                    TxtKjKmkCodeStart.Text = ""
                    LblKjKmkNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Text = ""
                    LblKjKmkHjNameStart.Text = ""
                    TxtKjKmkHjCodeStart.Enabled = False

                End If


            Catch ex As Exception
                _logger.WriteErrorLog(MethodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Sub

    End Class

End Namespace
