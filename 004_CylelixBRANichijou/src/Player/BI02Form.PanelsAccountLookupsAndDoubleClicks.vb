' Drives the later steps of a guided entry menu: the amount, the tax category for the debit and
' credit accounts, the summary text and the final confirmation panel, each shown by switching the
' visibility of groups inside PnlMenu. The step methods record a nonzero grpId in a fixed slot of
' _groupId (6 amount, 7 debit tax, 8 credit tax, 9 summary), while UpdatePnlConfirm records none.
' Each Init method builds a tax-category model from row 0 of TblMenuNyryList and the account rows
' in _knjkmkTbl, and the matching Show method maps that model into its grid, so Init must run for
' the current row first. The lookup helpers query _knjkmkTbl for account existence, names and the
' sub-account flag, and the double-click handlers turn a row double-click on any list into a call
' to BtnMenuNext_Click. Each method writes METHOD_START and METHOD_END logs, and the Finally block
' writes the end log even when an exception leaves the method.
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Bl
Imports Cylelix.BRA.Common.Bl
Imports Cylelix.BRA.Common.BRyCommon
Imports Cylelix.BRA.Control
Imports System.Reflection
Imports Cylelix.BRA.CrystalReport
Imports Cylelix.BRA.Common.Message
Imports Cylelix.NX.Util
Imports Cylelix.BRA.Common

Namespace Player
Partial Public Class BI02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    ''' <summary>
    ''' Shows only the amount group inside PnlMenu, with the question in the bottom label, and puts
    ''' the cursor in TxtMoney so the user can type at once.
    ''' </summary>
    Private Sub UpdateGrpMoney(ByVal grpId As Integer)
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            LblMenuTop.Visible = False
            LblMenuMiddle.Visible = False
            PnlMenu.Visible = True
            PnlConfirm.Visible = False
            PnlDate.Visible = False
            GrpSummary.Visible = False
            GrpMenu.Visible = False

            GrpMoney.Visible = True
            LblMenuBottom.Text = "金額はいくらですか？"
            LblMenuBottom.Visible = True

            TxtMoney.Focus()

            ' A grpId of 0 leaves _groupId(6) as it was; the same rule applies to slots 7, 8 and 9
            ' in the steps below.
            If grpId <> 0 Then
                _groupId(6) = grpId
            End If

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds _karikataZeikubunCode, the list model for the debit tax grid, from the debit account
    ''' code and sub-account code in row 0 of TblMenuNyryList, preselecting the tax code found for
    ''' that account in _knjkmkTbl.
    ''' </summary>
    Private Sub InitTblKrktzKbnList()
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            Dim krktKmkCd As String = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
            Dim krktHjKmkCd As String = TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value
            ' An empty sub-account code is replaced by three spaces before matching, so the query
            ' finds master rows whose Hj_kmk_cd is exactly three spaces; with VB string comparison
            ' a Nothing cell value also equals "" and is padded the same way.
            If (krktHjKmkCd = "") Then
                krktHjKmkCd = "   "
            End If


            ' The query is deferred and runs at FirstOrDefault below; with no matching row the
            ' preselected code is a Byte? with no value, and when matching rows hold several codes
            ' the first in _knjkmkTbl order wins, e.g. codes 10, 10, 20 become 10, 20 and 10 is
            ' chosen.
            Dim zeikbnCdList As IEnumerable(Of Byte?) = _
             (From c As T002_knjkmk In _knjkmkTbl _
                        Where c.Kmk_cd = krktKmkCd _
                        And c.Hj_kmk_cd = krktHjKmkCd _
                        Select c.Zeikbn_cd).Distinct()

            _karikataZeikubunCode = New ZeikubunListSpreadModel(_available税区分CodeCollection, zeikbnCdList.FirstOrDefault, "LbcCode", "LbcName")

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ⑧借方科目の税区分を設定する
    ''' </summary>
    ''' <param name="grpId">グループId</param>
    Private Sub ShowTblKrktzKbnList(ByVal grpId As Integer)
        ' Fills TblKrktzKbnList from the model built by InitTblKrktzKbnList and shows it as the
        ' only visible group, titled with the debit account name from row 0.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            ' The model is read as it stands, so if InitTblKrktzKbnList has not run for the
            ' current row the grid shows an earlier row's choices, or a NullReferenceException is
            ' rethrown when the model is Nothing.
            _karikataZeikubunCode.MapToGcMultirow(TblKrktzKbnList)

            '表示位置設定
            PnlMenu.Visible = True
            PnlConfirm.Visible = False
            PnlDate.Visible = False
            GrpSummary.Visible = False
            GrpMoney.Visible = False
            GrpMenu.Visible = True

            ' Unlike the amount and summary steps, this step speaks through the top and middle
            ' labels and offers BtnMenuPrev, so the bottom label is hidden.
            LblMenuBottom.Visible = False
            LblMenuTop.Visible = True
            LblMenuMiddle.Visible = True
            BtnMenuPrev.Visible = True
            LblMenuTop.Text = "借方科目「" & CStr(TblMenuNyryList.Rows(0).Cells("LbcKrktKmkMei").Value) & "」の税区分を設定します。"
            LblMenuMiddle.Text = "次の中から税区分を選択してください。"
            GrpMenu.Text = "税区分"
            TblKrktzKbnList.Visible = True
            ' BringToFront lifts the grid above any control overlapping it before it takes focus,
            ' so the list is both visible and ready for keyboard selection.
            TblKrktzKbnList.BringToFront()
            TblKrktzKbnList.Focus()

            If grpId <> 0 Then
                _groupId(7) = grpId
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '⑨初期化メソッド（貸方科目の税区分）
    Private Sub InitTblKsktzKbnList()
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            ' Mirrors InitTblKrktzKbnList with the credit cells CmcKsktKmkCd and LbcKsktHjKmkCd,
            ' and stores the result in _kashikataZeikubunCode.
            Dim ksktKmkCd As String = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
            Dim ksktHjKmkCd As String = TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value
            ' Same three-space padding as on the debit side; the two Init methods must keep the
            ' same rule or the debit and credit lookups would match different master rows.
            If (ksktHjKmkCd = "") Then
                ksktHjKmkCd = "   "
            End If


            Dim zeikbnCdList As IEnumerable(Of Byte?) = _
             (From c As T002_knjkmk In _knjkmkTbl _
                        Where c.Kmk_cd = ksktKmkCd _
                        And c.Hj_kmk_cd = ksktHjKmkCd _
                        Select c.Zeikbn_cd).Distinct()

            _kashikataZeikubunCode = New ZeikubunListSpreadModel(_available税区分CodeCollection, zeikbnCdList.FirstOrDefault, "LbcCode", "LbcName")


        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ⑨貸方科目の税区分を設定する
    ''' </summary>
    ''' <param name="grpId">グループId</param>
    Private Sub ShowTblKsktzKbnList(ByVal grpId As Integer)
        ' Credit counterpart of ShowTblKrktzKbnList: uses the model from InitTblKsktzKbnList,
        ' names the account from LbcKsktKmkMei and records grpId in slot 8.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            _kashikataZeikubunCode.MapToGcMultirow(TblKsktzKbnList)

            '表示位置設定
            PnlMenu.Visible = True
            PnlConfirm.Visible = False
            PnlDate.Visible = False
            GrpSummary.Visible = False
            GrpMoney.Visible = False
            GrpMenu.Visible = True

            LblMenuBottom.Visible = False
            LblMenuTop.Visible = True
            LblMenuMiddle.Visible = True
            BtnMenuPrev.Visible = True
            LblMenuTop.Text = "貸方科目「" & CStr(TblMenuNyryList.Rows(0).Cells("LbcKsktKmkMei").Value) & "」の税区分を設定します。"
            LblMenuMiddle.Text = "次の中から税区分を選択してください。"
            GrpMenu.Text = "税区分"
            ' Both tax grids can be visible at the same time, because neither Show method hides
            ' the other one; BringToFront decides which one the user sees on top.
            TblKsktzKbnList.Visible = True
            TblKsktzKbnList.BringToFront()
            TblKsktzKbnList.Focus()

            If grpId <> 0 Then
                _groupId(8) = grpId
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ⑩摘要を設定する
    ''' </summary>
    ''' <param name="grpId">グループId</param>
    Private Sub UpdateGrpSummary(ByVal grpId As Integer)
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            ' Shows only the summary group and the bottom-label question, then focuses TxtSummary;
            ' unlike UpdateGrpMoney it leaves PnlDate's visibility as it is.
            PnlMenu.Visible = True
            PnlConfirm.Visible = False
            GrpMoney.Visible = False
            GrpMenu.Visible = False
            GrpSummary.Visible = True
            LblMenuTop.Visible = False
            LblMenuMiddle.Visible = False
            LblMenuBottom.Visible = True
            LblMenuBottom.Text = "摘要は何にしますか？"
            TxtSummary.Focus()

            If grpId <> 0 Then
                _groupId(9) = grpId
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 確認ダイアログに切り替える
    ''' </summary>
    Private Sub UpdatePnlConfirm()
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            ' Hides the whole PnlMenu instead of its groups, so returning to a step requires one
            ' of the step methods, which set PnlMenu visible again.
            PnlMenu.Visible = False
            PnlConfirm.Visible = True
            PnlConfirm.BringToFront()
            BtnConfirmYes.Focus()

            ' BtnF4 is enabled here and by none of the other steps in this partial class.
            BtnF4.Enabled = True

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 年月日を組み合わせて日付を作る
    ''' </summary>
    ''' <param name="year">年</param>
    ''' <param name="month">月</param>
    ''' <param name="day">日</param>
    ''' <returns>DateTime</returns>
    Private Function FormatDate(ByVal year As String, ByVal month As String, ByVal day As String) As DateTime
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            ' The three parts are joined with slashes and parsed under the current thread culture;
            ' a non-numeric part or an impossible day, such as 31 in a 30-day month, raises a
            ' FormatException that is rethrown to the caller.
            Return DateTime.Parse(String.Format("{0}/{1}/{2}", year, month, day))
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    '勘定科目コード全行判定処理
    Private Function CheckKmkSame(ByVal inputList As List(Of T005_mnnyryk), _
                                  ByVal tisykKbn As Integer) As Integer

        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)
            ' Returns 1 when every row shares one debit account code (tisykKbn = 1) or one credit
            ' account code (any other tisykKbn), and 2 otherwise; an empty or one-row list returns
            ' 1 because no pair is ever compared.
            Dim blDifference As Boolean = False
            If tisykKbn = 1 Then
                Dim blTkdKrkt As Boolean = True
                ' Pairs are compared, and the first difference ends both loops through
                ' blDifference; with debit codes 100, 100, 200 the pair (0, 2) differs and the
                ' result is 2.
                For i As Integer = 0 To inputList.Count - 1
                    For j As Integer = i + 1 To inputList.Count - 1
                        If inputList(i).Krkt_kmk_cd <> inputList(j).Krkt_kmk_cd Then
                            blTkdKrkt = False
                            blDifference = True
                            Exit For

                        End If

                    Next
                    If blDifference = True Then
                        Exit For
                    End If
                Next

                If blTkdKrkt = True Then
                    Return 1
                Else
                    Return 2
                End If

            Else
                Dim blTkdKskt As Boolean = True
                ' This branch has no inner Exit For, so it finishes the inner loop before
                ' blDifference stops the outer one; the result matches the debit branch.
                For i As Integer = 0 To inputList.Count - 1
                    For j As Integer = i + 1 To inputList.Count - 1
                        If inputList(i).Kskt_kmk_cd <> inputList(j).Kskt_kmk_cd Then
                            blTkdKskt = False
                            blDifference = True
                        End If
                    Next
                    If blDifference = True Then
                        Exit For

                    End If
                Next

                If blTkdKskt = True Then
                    Return 1
                Else
                    Return 2
                End If

            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 科目コードが存在しているかFormの知識を加味してチェックする
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <returns>科目コードが存在：true / 科目コードが存在しない：false</returns>
    Private Function CheckKmkCd(ByVal kmkCd As String) As Boolean
        ' True when any row in _knjkmkTbl has this Kmk_cd, whatever its sub-account code; the
        ' match is exact, so a code with extra spaces or a different case finds nothing.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)
            Dim targetKmkCd As String = kmkCd

            Dim kmkList As List(Of T002_knjkmk) = _
                (From c As T002_knjkmk In _knjkmkTbl _
                Where c.Kmk_cd = targetKmkCd _
                Select c).ToList()

            If kmkList.Count = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' 科目コードから科目名を取得する
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <returns>科目名</returns>
    Private Function GetKmkMei(ByVal kmkCd As String) As String
        ' Returns the Kmk_mei of the first row with this account code in _knjkmkTbl order, or
        ' Nothing when there is none; when the code has several sub-account rows, the first row's
        ' name is used.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)
            Dim targetKmkCd As String = kmkCd
            Dim kmkList As List(Of T002_knjkmk) = _
                (From c As T002_knjkmk In _knjkmkTbl _
                Where c.Kmk_cd = targetKmkCd _
                Select c).ToList()

            If kmkList.Count = 0 Then
                Return Nothing
            Else
                Return kmkList(0).Kmk_mei
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 補助科目コードと科目コードから補助科目名を取得する
    ''' </summary>
    ''' <param name="hjkmkCd">補助科目コード</param>
    ''' <returns>補助科目名</returns>
    Private Function GetHjKmkMei(ByVal kmkCd As String, ByVal hjkmkCd As String) As String
        ' Matches both codes and returns that row's Kmk_mei, or Nothing when no row matches; an
        ' empty hjkmkCd is compared as it is, not padded to three spaces as in the Init methods.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)
            Dim targetKmkCd As String = kmkCd
            Dim targetHjKmkCd As String = hjkmkCd

            Dim kmkList As List(Of T002_knjkmk) = _
                (From c As T002_knjkmk In _knjkmkTbl _
                Where c.Kmk_cd = targetKmkCd AndAlso _
                      c.Hj_kmk_cd = targetHjKmkCd _
                Select c).ToList()

            If kmkList.Count = 0 Then
                Return Nothing
            Else
                Return kmkList(0).Kmk_mei
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 科目コードから補助科目有無区分を取得する
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <returns>補助科目有無区分(補助科目がある:1/補助科目がない:2)</returns>
    Private Function GetHjKmkUmuKbn(ByVal kmkCd As String) As Integer
        ' Returns 1 when the first row with this account code has Hj_kmk_umu_kbn = 1, and 2 for
        ' any other value.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)
            Dim targetKmkCd As String = kmkCd

            Dim kmkList As List(Of T002_knjkmk) = _
                (From c As T002_knjkmk In _knjkmkTbl _
                Where c.Kmk_cd = targetKmkCd _
                Select c).ToList()

            ' The list is indexed without a count check, so an unknown kmkCd raises
            ' ArgumentOutOfRangeException, which is rethrown; CheckKmkCd can confirm that the code
            ' exists beforehand.
            If kmkList(0).Hj_kmk_umu_kbn = 1 Then
                Return 1
            Else
                Return 2
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' ▼セルがダブルクリックされた時の処理（ツールの切替を行う）
    ''' </summary>
    Private Sub TblTrhkBrList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTrhkBrList.CellMouseDoubleClick
        ' Event handlers have no caller to rethrow to, so unlike the helpers above they log
        ' ZZM499E and pass the exception to BRAExceptionHandler, keeping the form running.
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same row-only forwarding to BtnMenuNext_Click for TblTrhkNyList, with the same error
    ''' logging.
    ''' </summary>
    Private Sub TblTrhkNyList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTrhkNyList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Row double-clicks on TblTrhkHjKmkList advance the menu exactly as the other lists do.
    ''' </summary>
    Private Sub TblTrhkHjKmkList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTrhkHjKmkList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Row double-clicks on TblTrhkDtlHjKmkList are forwarded to BtnMenuNext_Click in the same way.
    ''' </summary>
    Private Sub TblTrhkDtlHjKmkList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTrhkDtlHjKmkList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Row double-clicks on TblTrhkDtlList are forwarded to BtnMenuNext_Click in the same way.
    ''' </summary>
    Private Sub TblTrhkDtlList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTrhkDtlList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a row of the debit tax grid shown by ShowTblKrktzKbnList advances the menu
    ''' as BtnMenuNext_Click does from that step.
    ''' </summary>
    Private Sub TblKrktzKbnList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblKrktzKbnList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a row of the credit tax grid shown by ShowTblKsktzKbnList advances the menu
    ''' in the same way as the debit grid.
    ''' </summary>
    Private Sub TblKsktzKbnList_DoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblKsktzKbnList.CellMouseDoubleClick
        Dim thisMethodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(thisMethodName, "METHOD_START", Nothing, Nothing)

            'cellScope値判定で、セルの範囲を制御する
            If Not e.Scope = CellScope.Row Then
                Return
            End If

            'ツールの切替
            BtnMenuNext_Click(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(thisMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(thisMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
End Class
End Namespace
