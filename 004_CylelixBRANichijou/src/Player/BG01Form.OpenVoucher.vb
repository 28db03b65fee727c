' Opens the voucher dialog (BA01Form) from the list, through the F12 button and through a
' double-click on a list row. The edit-mode combo picks the dialog mode, and the selected row's
' Fti_jh_kbn picks which BA01Form factory builds it. Input goes to the dialog through BRASession
' attributes, not constructor arguments. After the modal dialog closes, the
' "NCJ.IF_BA01_KoshinFlg" attribute it leaves behind decides whether the list is re-read and the
' form reloaded.
Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "フィールド"

#End Region

#Region "Form 固有イベント"

    ''' <summary>
    ''' F12 handler: checks for pending changes, opens BA01Form in new, existing or delete mode,
    ''' then reloads the list if the dialog reported an update.
    ''' </summary>
    Private Sub BG01Form_ClickBtnF12(sender As Object, e As EventArgs) Handles Me.ClickBtnF12

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            BtnF12.Focus()
            TblSkjmtList.Focus()
            ' Reset so that only an error raised during the change check or reload below stops
            ' this click.
            _hasError = False

            ' If the user answers No, BG01Form_Load rebuilds the form, which discards the unsaved
            ' edits before the dialog opens.
            If HenkoKakunin() = DialogResult.No Then
                BG01Form_Load(Nothing, Nothing)
            End If
            ' The cancel flag is consumed and cleared here, so the next F12 press is not blocked
            ' by a stale cancel.
            If _hasCanceled Then
                _hasCanceled = False
                Return
            End If
            If _hasError Then
                Return
            End If
            If TblSkjmtList.SelectedRows.Count = 0 Then
                Return
            End If

            Dim tempSwkList As New List(Of Cylelix.BRA.Common.Common.T001_swk)
            ' Combo index 0 opens a new voucher, 1 opens an existing one (Kizon) and any other
            ' index opens it for deletion (Sakujyo).
            If CmbModeHenshu.SelectedIndex = 0 Then
                '新規伝票で起動時、選択している行の伝票更新日付を引き継ぐ
                Dim sYear As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateYear").EditedFormattedValue))
                Dim sMonth As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateMonth").EditedFormattedValue))
                Dim sDay As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("TbcDenpdateDay").EditedFormattedValue))

                ' The grid holds a two-digit year, so "20" is prefixed: "15" becomes "2015". An
                ' empty cell becomes "2000"; month and day pass through unchanged.
                If "".Equals(sYear) Then
                    sYear = "2000"
                Else
                    sYear = "20" + sYear
                End If
                Common.BRASession.SetAttribute("NCJ.IF_Year_To_BA01", sYear)
                Common.BRASession.SetAttribute("NCJ.IF_Month_To_BA01", sMonth)
                Common.BRASession.SetAttribute("NCJ.IF_Day_To_BA01", sDay)

                ' Cleared before every dialog so that the check after it only sees True when this
                ' dialog set it.
                Common.BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", False)
                Dim objShinki As BA01Form = BA01Form.CreateFuridenFukugo(Common.NCJConst.NCJBA01DisplayMode.Shinki, _gamenId, _available税区分CodeCollection)

                objShinki.ShowDialog()
                ' A form shown with ShowDialog is not disposed on close, so it is disposed
                ' explicitly.
                objShinki.Dispose()

            Else

                If TblSkjmtList.SelectedRows Is Nothing OrElse TblSkjmtList.SelectedRows.Count = 0 Then
                    Return
                End If
                Dim row As GrapeCity.Win.MultiRow.Row = TblSkjmtList.SelectedRows(0)

                ' The row's Tag must hold a MultiRowTagInfoSwkRow. A missing or different Tag
                ' throws, and the Catch below handles it.
                Dim selectedT001Swk As Cylelix.BRA.Common.Common.T001_swk = DirectCast(DirectCast(row, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).Swk
                ' For Fti_jh_kbn 1 or 3, the row's on-screen edits are copied into that one
                ' record, which is passed alone. For other values, every record in _swkList with
                ' the same Fti_denp_no is passed.
                If selectedT001Swk.Fti_jh_kbn = 1 _
                    OrElse selectedT001Swk.Fti_jh_kbn = 3 Then
                    HenshuFromRowToSwkCommon(row, selectedT001Swk)
                    tempSwkList.Add(selectedT001Swk)
                Else
                    tempSwkList = _swkList.Where(Function(p) p.Fti_denp_no = selectedT001Swk.Fti_denp_no).ToList
                End If

                Common.BRASession.SetAttribute("NCJ.IF_BA01SwkList", tempSwkList)
                Common.BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", False)

                ' Fti_jh_kbn 1 or 2 uses CreateFuridenFukugo, and anything else uses
                ' CreateKessanshiwakeFukugo. For example, value 3 sends the single edited record
                ' to the Kessanshiwake dialog.
                If CmbModeHenshu.SelectedIndex = 1 Then
                    If selectedT001Swk.Fti_jh_kbn = 1 _
                        OrElse selectedT001Swk.Fti_jh_kbn = 2 Then
                        Dim objKizon As BA01Form = BA01Form.CreateFuridenFukugo(Common.NCJConst.NCJBA01DisplayMode.Kizon, _gamenId, _available税区分CodeCollection)
                        objKizon.ShowDialog()
                        objKizon.Dispose()
                    Else
                        Dim objKizon As BA01Form = BA01Form.CreateKessanshiwakeFukugo(Common.NCJConst.NCJBA01DisplayMode.Kizon, _gamenId, _available税区分CodeCollection)

                        objKizon.ShowDialog()
                        objKizon.Dispose()

                    End If

                Else
                    If selectedT001Swk.Fti_jh_kbn = 1 _
                        OrElse selectedT001Swk.Fti_jh_kbn = 2 Then
                        Dim objSakujyo As BA01Form = BA01Form.CreateFuridenFukugo(Common.NCJConst.NCJBA01DisplayMode.Sakujyo, _gamenId, _available税区分CodeCollection)
                        objSakujyo.ShowDialog()
                        objSakujyo.Dispose()
                    Else

                        Dim objSakujyo As BA01Form = BA01Form.CreateKessanshiwakeFukugo(Common.NCJConst.NCJBA01DisplayMode.Sakujyo, _gamenId, _available税区分CodeCollection)

                        objSakujyo.ShowDialog()
                        objSakujyo.Dispose()

                    End If
                End If
            End If


            ' The list is re-read with GetSbrkmzmSwk and the form reloaded only when the dialog
            ' left the flag True. IF_ShokiHyoji is set False before that reload.
            If Common.BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg") IsNot Nothing Then
                If DirectCast(Common.BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg"), Boolean) Then
                    GetSbrkmzmSwk()
                    Common.BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                    BG01Form_Load(Nothing, Nothing)
                End If
            End If


        Catch ex As Exception
            ' Any failure is logged with code ZZM499E and passed to the shared exception handler.
            ' The Finally still logs METHOD_END, including after the early Returns.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Double-click path: unlike F12, it runs no change check and ignores combo index 0. It always
    ''' passes the whole Fti_denp_no group, whatever the Fti_jh_kbn value.
    ''' </summary>
    Private Sub TblSkjmtList_DoubleClick(
        sender As Object, _
        e As GrapeCity.Win.MultiRow.CellMouseEventArgs) _
    Handles TblSkjmtList.CellMouseDoubleClick

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' When _lockMode is 0, double-clicks do nothing.
            If _lockMode = 0 Then
                Return
            End If

            If TblSkjmtList.SelectedRows Is Nothing OrElse TblSkjmtList.SelectedRows.Count = 0 Then
                Return
            End If

            ' Only clicks on the row's own cells count; clicks in other cell scopes are ignored.
            If Not e.Scope = GrapeCity.Win.MultiRow.CellScope.Row Then
                Return
            End If

            Dim tempSwkList As New List(Of Cylelix.BRA.Common.Common.T001_swk)
            ' Rows whose LbcFkgKbn cell shows empty text are ignored.
            If Not "".Equals(ConverNullToEmpty(TblSkjmtList.SelectedRows(0).Cells("LbcFkgKbn").EditedFormattedValue)) Then
                If CmbModeHenshu.SelectedIndex = 1 OrElse CmbModeHenshu.SelectedIndex = 2 Then

                    Dim row As GrapeCity.Win.MultiRow.Row = TblSkjmtList.SelectedRows(0)

                    Dim selectedT001Swk As Cylelix.BRA.Common.Common.T001_swk = DirectCast(DirectCast(row, GrapeCity.Win.MultiRow.Section).Tag, Common.MultiRowTagInfoSwkRow).Swk
                    ' All records sharing the selected record's Fti_denp_no are handed to the
                    ' dialog, not just the clicked line.
                    tempSwkList = _swkList.Where(Function(p) p.Fti_denp_no = selectedT001Swk.Fti_denp_no).ToList

                    Common.BRASession.SetAttribute("NCJ.IF_BA01SwkList", tempSwkList)
                    Common.BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", False)

                    If CmbModeHenshu.SelectedIndex = 1 Then
                        If selectedT001Swk.Fti_jh_kbn = 1 _
                        OrElse selectedT001Swk.Fti_jh_kbn = 2 Then
                            Dim objKizon As BA01Form = BA01Form.CreateFuridenFukugo(Common.NCJConst.NCJBA01DisplayMode.Kizon, _gamenId, _available税区分CodeCollection)
                            objKizon.ShowDialog()
                            objKizon.Dispose()
                        Else
                            Dim objKizon As BA01Form = BA01Form.CreateKessanshiwakeFukugo(Common.NCJConst.NCJBA01DisplayMode.Kizon, _gamenId, _available税区分CodeCollection)

                            objKizon.ShowDialog()
                            objKizon.Dispose()

                        End If


                    Else
                        If selectedT001Swk.Fti_jh_kbn = 1 _
                        OrElse selectedT001Swk.Fti_jh_kbn = 2 Then
                            Dim objSakujyo As BA01Form = BA01Form.CreateFuridenFukugo(Common.NCJConst.NCJBA01DisplayMode.Sakujyo, _gamenId, _available税区分CodeCollection)
                            objSakujyo.ShowDialog()
                            objSakujyo.Dispose()
                        Else
                            Dim objSakujyo As BA01Form = BA01Form.CreateKessanshiwakeFukugo(Common.NCJConst.NCJBA01DisplayMode.Sakujyo, _gamenId, _available税区分CodeCollection)

                            objSakujyo.ShowDialog()
                            objSakujyo.Dispose()
                        End If
                    End If

                    ' Same post-dialog refresh as in the F12 handler, so both paths leave the list
                    ' in the same state after an update.
                    If Common.BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg") IsNot Nothing Then
                        If DirectCast(Common.BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg"), Boolean) Then
                            GetSbrkmzmSwk()
                            Common.BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                            BG01Form_Load(Nothing, Nothing)
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

End Class
End Namespace
