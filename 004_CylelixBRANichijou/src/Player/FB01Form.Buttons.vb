Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class FB01Form
    Inherits Global.Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region " <<<Enter button>>> "
    ''' <summary>
    ''' 実行：検索条件をチェックして FB01List に格納し、条件に合う仕訳を NCJ.IF_SwkTbl に設定して閉じる
    ''' </summary>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        ' The method name is taken once and reused as the label for the start, end and error log
        ' entries.
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The date parts are trimmed and joined with "/" even when empty, so three empty boxes
            ' give "//". The check and the later conversion both receive this joined form.
            Dim startDate As String = Trim(TxtKkStartYear.Text) & "/" & Trim(TxtKkStartMonth.Text) & "/" & Trim(TxtKkStartDay.Text)
            Dim endDate As String = Trim(TxtKkEndYear.Text) & "/" & Trim(TxtKkEndMonth.Text) & "/" & Trim(TxtKkEndDay.Text)
            ' If the check fails, nothing is written to the session, so NCJ.IF_FB01List and
            ' NCJ.IF_SelectFlag keep their earlier values and the form stays open.
            If Not CheckOnBtnJkoClick(startDate, endDate) Then
                Exit Sub
            End If

            '画面の条件を格納
            _fb01List.KkStartYear = Trim(TxtKkStartYear.Text)
            _fb01List.KkStartMonth = Trim(TxtKkStartMonth.Text)
            _fb01List.KkStartDay = Trim(TxtKkStartDay.Text)
            _fb01List.KkEndYear = Trim(TxtKkEndYear.Text)
            _fb01List.KkEndMonth = Trim(TxtKkEndMonth.Text)
            _fb01List.KkEndDay = Trim(TxtKkEndDay.Text)
            _fb01List.DnpyNoStart = Trim(TxtDnpyNoStart.Text)
            _fb01List.DnpyNoEnd = Trim(TxtDnpyNoEnd.Text)
            ' SelectedValue is an Object; ConverNullToEmpty turns "no selection" into an empty
            ' string before trimming.
            _fb01List.KsSwkSelect = Trim(ConverNullToEmpty(CmbKsSwkSelect.SelectedValue))
            _fb01List.KjKmkCodeStart = Trim(TxtKjKmkCodeStart.Text)
            ' Name labels are stored as displayed, untrimmed, next to their trimmed codes.
            _fb01List.KjKmkNameStart = LblKjKmkNameStart.Text
            _fb01List.KjKmkHjCodeStart = Trim(TxtKjKmkHjCodeStart.Text)
            _fb01List.KjKmkHjNameStart = LblKjKmkHjNameStart.Text
            _fb01List.KjKmkCodeEnd = Trim(TxtKjKmkCodeEnd.Text)
            _fb01List.KjKmkNameEnd = LblKjKmkNameEnd.Text
            _fb01List.KjKmkHjCodeEnd = Trim(TxtKjKmkHjCodeEnd.Text)
            _fb01List.KjKmkHjNameEnd = LblKjKmkHjNameEnd.Text
            _fb01List.KjKmkFskKbn = Trim(ConverNullToEmpty(CmbKjKmkFskKbn.SelectedValue))
            ' Thousands separators are stripped, so "1,000" is stored as "1000".
            _fb01List.KngkStart = Trim(TxtKngkStart.Text).Replace(",", "")
            _fb01List.KngkEnd = Trim(TxtKngkEnd.Text).Replace(",", "")
            ' The If fallback means the stored value is never Nothing: no selection, or an item of
            ' another type, stores DisplayItem(Of ZeikubunCode).Empty.
            _fb01List.SyhziKbnStart = If(TryCast(CmbSyhziKbnStart.SelectedItem, DisplayItem(Of ZeikubunCode)), DisplayItem(Of ZeikubunCode).Empty)
            _fb01List.SyhziKbnEnd = If(TryCast(CmbSyhziKbnEnd.SelectedItem, DisplayItem(Of ZeikubunCode)), DisplayItem(Of ZeikubunCode).Empty)
            _fb01List.SohiKbnFsk = Trim(ConverNullToEmpty(CmbSohiKbnFsk.SelectedValue))
            ' All three radio states are stored separately, so a reader of FB01List sees which
            ' summary mode was chosen.
            _fb01List.TkyoSelectAll = RdiTkyoSelectAll.Checked
            _fb01List.TkyoSelectElse = RdiTkySelectElse.Checked
            _fb01List.KhkuSelect = RdiKhkuSelect.Checked
            _fb01List.TkyoSelect = TxtTkyoSelect.Text
            _fb01List.TkyoSelectJken = Trim(ConverNullToEmpty(CmbTkyoSelectJken.SelectedValue))
            ' The session entry is the same _fb01List instance, set only after every field above
            ' is filled.
            BRASession.SetAttribute("NCJ.IF_FB01List", _fb01List)

            '検索期間（未入力は会計期間（決算整理期間を含む））
            Dim kkStart As Date = CDate(_khnJhTbl.Kaiszndksete_date)
            ' The default end is add3Month applied to Kaikkknend_date. Reading .Value requires
            ' that date to have a value.
            Dim kkEnd As Date = New NichijouCommonPLayer().add3Month(_khnJhTbl.Kaikkknend_date.Value)
            ' Only an empty year box decides whether the default start is kept. When a year is
            ' typed, the joined string from above is converted, month and day included.
            If Not String.IsNullOrEmpty(_fb01List.KkStartYear) Then
                kkStart = Convert.ToDateTime(startDate)
            End If
            ' The same rule applies to the end year, which replaces the default end.
            If Not String.IsNullOrEmpty(_fb01List.KkEndYear) Then
                kkEnd = Convert.ToDateTime(endDate)
            End If

            ' The search receives the stored conditions, the resolved date range and _khnJhTbl.
            ' Its result list is what the caller reads from NCJ.IF_SwkTbl.
            Dim swkList As List(Of T001_swk) = New FB01FLayer().SearchAllSwkDateList(_fb01List, kkStart, kkEnd, _khnJhTbl)
            BRASession.SetAttribute("NCJ.IF_SwkTbl", swkList)

            ' True is stored only on this path. Escape stores False, so the caller can tell a
            ' completed search from a cancel.
            _selectFlag = True
            BRASession.SetAttribute("NCJ.IF_SelectFlag", _selectFlag)
            Me.Close()

        Catch ex As Exception
            ' On any exception the form is not closed. The error is logged under ZZM499E and
            ' passed to the shared handler.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Finally runs on the early Exit Sub as well, so every start entry has a matching end
            ' entry.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region " <<<Esc button>>> "
    ''' <summary>
    ''' 閉じる：検索しない（NCJ.IF_SelectFlag は False のまま）
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' False is written explicitly so a True left by an earlier search is not read by the
            ' caller.
            BRASession.SetAttribute("NCJ.IF_SelectFlag", False)
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region " <<<参照 button>>> "
    ''' <summary>
    ''' 勘定科目（終了）の参照：FG02 で選んだ科目・補助科目を終了側に設定する
    ''' </summary>
    Private Sub BtnKjKmkEnd_Click(sender As Object, e As EventArgs) Handles BtnKjKmkEnd.Click
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' These four session entries configure FG02 before it opens: the calling screen, a
            ' button kind, a start value and the account list to choose from.
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "FB01")
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjKmkTbl)

            Dim fg02Dialog As New FG02Form
            ' ShowDialog blocks, so the code below runs only after FG02 closes.
            fg02Dialog.ShowDialog()

            ' Nothing here means FG02 returned no selection. Only the first element is used.
            Dim multiSelectResults As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")
            If multiSelectResults IsNot Nothing Then
                ' A sub-account code of three spaces marks a plain account row. Any other value is
                ' treated as a sub-account row.
                If String.Equals(multiSelectResults(0).Hj_kmk_cd, "   ") Then
                    'カーソルが科目名にあった場合
                    TxtKjKmkCodeEnd.Text = multiSelectResults(0).Kmk_cd
                    LblKjKmkNameEnd.Text = multiSelectResults(0).Kmk_mei
                    TxtKjKmkHjCodeEnd.Text = ""
                    LblKjKmkHjNameEnd.Text = ""
                    ' The sub-account box is enabled in both branches.
                    TxtKjKmkHjCodeEnd.Enabled = True
                Else
                    'カーソルが補助科目にあった場合
                    Dim k_kmk_mei As List(Of String) = (From m In _knjKmkTbl
                                                         Where m.Kmk_cd = multiSelectResults(0).Kmk_cd).Select(Function(c) c.Kmk_mei).ToList()
                    TxtKjKmkCodeEnd.Text = multiSelectResults(0).Kmk_cd
                    ' The account name comes from the first row of _knjKmkTbl with the same
                    ' Kmk_cd, because the selected row holds the sub-account's name.
                    LblKjKmkNameEnd.Text = k_kmk_mei(0)
                    TxtKjKmkHjCodeEnd.Text = multiSelectResults(0).Hj_kmk_cd
                    ' The selected row's Kmk_mei is the sub-account name here.
                    LblKjKmkHjNameEnd.Text = multiSelectResults(0).Kmk_mei
                    TxtKjKmkHjCodeEnd.Enabled = True
                End If
                ' Focus moves to the next condition only when something was selected.
                CmbKjKmkFskKbn.Focus()
            End If

            ' The entry is removed whether or not anything was selected, so the next FG02 call
            ' never sees a stale selection.
            BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 摘要の参照：FG01 で選んだ摘要を検索条件の摘要に設定する
    ''' </summary>
    Private Sub BtnTkyoSsyo_Click(sender As Object, e As EventArgs) Handles BtnTkyoSsyo.Click
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'FG01画面に渡すパラメータを設定（科目の絞り込みはしない）
            BRASession.SetAttribute("NCJ.IF_KrktKmkCode", "")
            ' All account codes are blank, so FG01 lists summaries without narrowing by account.
            BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", "")
            BRASession.SetAttribute("NCJ.IF_KsktKmkCode", "")
            BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", "")
            ' The summary key is cleared before the dialog opens, so a value left from earlier is
            ' not taken as a new choice.
            BRASession.SetAttribute("NCJ.NCJ_IF_TkYo", "")

            Dim fg01Form As New FG01Form
            fg01Form.ShowDialog()

            ' A missing entry becomes "", which the next check treats as "nothing chosen".
            Dim tky As String = ConverNullToEmpty(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"))
            ' An empty result keeps whatever summary text was already typed.
            If Not "".Equals(tky) Then
                TxtTkyoSelect.Text = tky
            End If
            TxtTkyoSelect.Focus()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region " <<<摘要の選択>>> "
    ''' <summary>
    ''' 摘要の選択（全て／条件／空白）：条件指定の時だけ摘要・条件・参照を入力可にする
    ''' </summary>
    Private Sub RdiTkyo_CheckedChanged(sender As Object, e As EventArgs) _
        Handles RdiTkyoSelectAll.CheckedChanged, RdiTkySelectElse.CheckedChanged, RdiKhkuSelect.CheckedChanged
        ' One handler serves all three radios. It reads the current state instead of the sender,
        ' so the order of the uncheck and check events does not matter.
        Dim selectElse As Boolean = RdiTkySelectElse.Checked
        TxtTkyoSelect.Enabled = selectElse
        CmbTkyoSelectJken.Enabled = selectElse
        BtnTkyoSsyo.Enabled = selectElse
    End Sub
#End Region

#Region " <<<科目コードの確定>>> "
    ''' <summary>
    ''' 勘定科目コード（終了）：3桁未満は科目なしとして、科目・補助科目をクリアする
    ''' </summary>
    Private Sub TxtKjKmkCodeEnd_LostFocus(sender As Object, e As EventArgs) Handles TxtKjKmkCodeEnd.LostFocus
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Any code shorter than 3 characters, including one or two typed digits, clears the
            ' account and sub-account pair and disables the sub-account box. Codes of 3 or more
            ' characters are left as they are.
            If TxtKjKmkCodeEnd.Text.Length < 3 Then
                TxtKjKmkCodeEnd.Text = ""
                LblKjKmkNameEnd.Text = ""
                TxtKjKmkHjCodeEnd.Text = ""
                LblKjKmkHjNameEnd.Text = ""
                TxtKjKmkHjCodeEnd.Enabled = False
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 補助科目コード（開始）：3桁未満はクリアする
    ''' </summary>
    Private Sub TxtKjKmkHjCodeStart_LostFocus(sender As Object, e As EventArgs) Handles TxtKjKmkHjCodeStart.LostFocus
        ' Unlike the account code handler, this one clears the box but leaves it enabled.
        If TxtKjKmkHjCodeStart.Text.Length < 3 Then
            TxtKjKmkHjCodeStart.Text = ""
            LblKjKmkHjNameStart.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' 補助科目コード（終了）：3桁未満はクリアする
    ''' </summary>
    Private Sub TxtKjKmkHjCodeEnd_LostFocus(sender As Object, e As EventArgs) Handles TxtKjKmkHjCodeEnd.LostFocus
        If TxtKjKmkHjCodeEnd.Text.Length < 3 Then
            TxtKjKmkHjCodeEnd.Text = ""
            LblKjKmkHjNameEnd.Text = ""
        End If
    End Sub
#End Region

    ''' <summary>Nothing を空文字にする</summary>
    Private Shared Function ConverNullToEmpty(ByVal value As Object) As String
        ' Nothing becomes ""; any other value uses ToString, so an Integer 5 gives "5".
        If value Is Nothing Then
            Return ""
        End If
        Return value.ToString()
    End Function

End Class
End Namespace
