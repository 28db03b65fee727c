' Two handlers move the menu's entry flow on after a tax category is chosen in a grid. Each builds
' a date from the trimmed year, month and day boxes. Each reads an account code and sub-account
' code from the first row of TblMenuNyryList, maps the grid selection into its own zeikubun code
' holder and validates the four values interactively. Only when validation passes does a handler
' write the category's display item into the entry row, call SetDnpyBng and change _state. The
' first handler then opens the second category list or the summary, depending on date and flags.
' The second always goes to the summary.
Imports Hitachi.Cocktail

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.NCJConst
Imports Cylelix.BRA.Nichijou.Validator
Imports Cylelix.BRA.Common.Const
Imports Cylelix.BRA.Nichijou.Player

Namespace Player
Partial Public Class BI02Form
    Inherits BRABusinessBaseForm

#Region " プログラムコード "

#Region "日付入力"

    ''' <summary>
    ''' 税区分次へプロシージャ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SubBtnMenuNextKarikataZeikubun_Click()
        Dim day As DateTime
        Dim year As String = NXpand.Util.NXStringUtil.Trim(TxtMenuYear.Text)
        Dim month As String = NXpand.Util.NXStringUtil.Trim(TxtMenuMonth.Text)
        Dim dy As String = NXpand.Util.NXStringUtil.Trim(TxtMenuDay.Text)
        ' The same date drives both the validation and the period range check further down.
        day = FormatDate(year, month, dy)

        Dim redZeiKd As Common.ZeikubunCode
        Dim KrktCd As String = TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value
        Dim HjKmkCd As String = TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value
        ' VB string equality treats Nothing as "", so both a missing and an empty sub-account code
        ' reach the validator as three spaces.
        If HjKmkCd = "" Then
            HjKmkCd = "   "
        End If
        ' 画面で選択中の税区分
        _karikataZeikubunCode.MapFromGcMultirow(TblKrktzKbnList)
        redZeiKd = _karikataZeikubunCode.SelectedRow.Code

        Dim ve As New ZeikubunComboBoxValidator()
        ' On a failed validation the handler returns before touching the row's cell, SetDnpyBng or
        ' _state, so the menu stays on this step.
        If Not ve.ValidateInteractive(day, KrktCd, HjKmkCd, redZeiKd) Then Exit Sub

        Dim comm As New NichijouCommonPLayer
        Dim LbcKkrkt As GrapeCity.Win.MultiRow.Cell = TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn")
        LbcKkrkt.Value = comm.Create税区分DisplayItem(_karikataZeikubunCode.SelectedRow.Code)

        SetDnpyBng()
        ' Both bounds are inclusive, so a date equal to Kaikkknend_date counts as inside. Inside
        ' the range Tndshhiz_kbn decides the next step; outside it Jndshhiz_kbn does.
        If (day >= _khnjhTbl.Kaiszndksete_date.Value) AndAlso (day <= _khnjhTbl.Kaikkknend_date.Value) Then
            ' Value 1 shows the credit tax category. Every other value falls to the account-flag
            ' check.
            If (_khnjhTbl.Tndshhiz_kbn = 1) Then
                _state = NCJ_MENU_STATE.KSKTZ_KBN
                '消費税区分
                Call InitTblKsktzKbnList()
                ShowTblKsktzKbnList(8)

            Else
                Dim CcMknKmkCd As String = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
                ' The lookup uses the CmcKsktKmkCd code from the entry row, and only the first
                ' matching row's Knikz_flg is consulted.
                Dim ctknkr = (From irw In _knjkmkTbl Where irw.Kmk_cd = CcMknKmkCd Select irw).ToList()
                If ctknkr(0).Knikz_flg = True Then
                    _state = NCJ_MENU_STATE.KSKTZ_KBN
                    '消費税区分
                    Call InitTblKsktzKbnList()
                    ShowTblKsktzKbnList(8)
                Else
                    _state = NCJ_MENU_STATE.SUMMARY
                    UpdateGrpSummary(8)
                End If
            End If
            ' Leaving here keeps the outside-range branch below from also running.
            Exit Sub
        End If

        ' Same decision as the in-range branch, with Jndshhiz_kbn in place of Tndshhiz_kbn.
        If (_khnjhTbl.Jndshhiz_kbn = 1) Then
            _state = NCJ_MENU_STATE.KSKTZ_KBN
            '消費税区分
            Call InitTblKsktzKbnList()
            ShowTblKsktzKbnList(8)

        Else
            Dim CcMknKmkCd As String = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
            Dim ctknkr = (From irw In _knjkmkTbl Where irw.Kmk_cd = CcMknKmkCd Select irw).ToList()

            ' A set Knikz_flg still opens the second category list; otherwise the flow skips
            ' straight to the summary.
            If ctknkr(0).Knikz_flg = True Then
                _state = NCJ_MENU_STATE.KSKTZ_KBN
                '消費税区分
                Call InitTblKsktzKbnList()
                ShowTblKsktzKbnList(8)
            Else
                _state = NCJ_MENU_STATE.SUMMARY
                UpdateGrpSummary(8)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 税区分次へプロシージャ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SubBtnMenuNextKashikataZeikubun_Click()
        ' This handler mirrors the one above but reads the CmcKsktKmkCd and LbcKsktHjKmkCd cells
        ' and the TblKsktzKbnList grid.
        Dim writeDay As DateTime
        Dim year As String = NXpand.Util.NXStringUtil.Trim(TxtMenuYear.Text)
        Dim month As String = NXpand.Util.NXStringUtil.Trim(TxtMenuMonth.Text)
        Dim dy As String = NXpand.Util.NXStringUtil.Trim(TxtMenuDay.Text)
        writeDay = FormatDate(year, month, dy)

        Dim redZeiKd As Common.ZeikubunCode
        Dim KsktCd As String = TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value
        Dim HjKmkCd As String = TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value
        If HjKmkCd = "" Then
            HjKmkCd = "   "
        End If
        ' 画面で選択中の税区分
        _kashikataZeikubunCode.MapFromGcMultirow(TblKsktzKbnList)
        redZeiKd = _kashikataZeikubunCode.SelectedRow.Code

        Dim ve As New ZeikubunComboBoxValidator()
        If Not ve.ValidateInteractive(writeDay, KsktCd, HjKmkCd, redZeiKd) Then Exit Sub

        Dim comm As New NichijouCommonPLayer
        Dim LbcKsktZk As GrapeCity.Win.MultiRow.Cell = TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn")
        LbcKsktZk.Value = comm.Create税区分DisplayItem(_kashikataZeikubunCode.SelectedRow.Code)

        SetDnpyBng()
        ' No date range or flag check happens here, so a valid choice always leads to the summary,
        ' passing 9 where the other handler passes 8.
        _state = NCJ_MENU_STATE.SUMMARY
        UpdateGrpSummary(9)

    End Sub

#End Region

#End Region

End Class
End Namespace
