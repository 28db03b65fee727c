' Validates the journal-entry form when the F12 register button is pressed, before anything is
' saved. It first runs each detail row through CheckOnGyo. It then builds the slip date from the
' year, month and day boxes and runs a fixed series of checks on the header and totals. Before
' each check fails, it shows a message and moves focus, and the first failure returns False. The
' slip and lock tables are read from session attributes, and the fiscal-year record comes from the
' form field _khnjh.
Option Explicit On

Imports Hitachi.Cocktail.NXpand
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports System.Text
Imports System.Reflection
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Nichijou.Player
Imports NXExceptions

Namespace Player
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "Class Fields"

#End Region
#Region "Validation Precheck"

    ''' <summary>
    ''' [F12:登録] 押下時のバリデーションを行います。
    ''' </summary>
    ''' <returns>バリデーション結果 問題なければTrue</returns>
    Private Function CheckOnBtnEnterClick() As Boolean
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Dim tblkrkt As GrapeCity.Win.MultiRow.Row
        Dim hi As String
        Dim tsuki As String
        Dim nen As String
        Dim aSwk As List(Of Cylelix.BRA.Common.Common.T001_swk)
        Dim aSwkJkn1 As Date = New Date()
        Dim aSwkInp As Date = New Date
        Dim nyryklockTbl As T009_nyryklock

        Dim docText As System.Text.StringBuilder

        Dim pcheck As New EditionCheck()

        Dim nichijouCommonPlayer As New NichijouCommonPLayer
        Dim aSwkJkn As Date = New Date()
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Both tables come from the session, so they must have been stored there before
            ' registration is attempted.
            aSwk = Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_SwkTbl")
            nyryklockTbl = Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_NyryklockTbl")

            nen = NXStringUtil.Trim(ConverNullToEmpty(Me.TxtYear.Text))
            tsuki = NXStringUtil.Trim(ConverNullToEmpty(Me.TxtMonth.Text))
            hi = NXStringUtil.Trim(ConverNullToEmpty(Me.TxtDay.Text))

            ' One validator instance is shared by every row check in the loop below.
            Dim cbValidator As New ZeikubunComboBoxValidator("AZM001E")

            'チェック前処理(明細部ループ)
            For m As Integer = 0 To _lastInputRow

                tblkrkt = Me.TblFrkeDnpyNyryList.Rows(m)

                ' The loop runs from 0 to _lastInputRow inclusive, and CheckOnGyo receives a
                ' one-based row number, so row index 0 is reported as row 1.
                If Not (CheckOnGyo(m + 1, cbValidator, tblkrkt, Nothing)) Then
                    Return False
                End If

            Next

            docText = New System.Text.StringBuilder()
            docText.Append(nen)
            docText.Append("/")
            docText.Append(tsuki)
            docText.Append("/")
            docText.Append(hi)

            ' Date.Parse throws on a combination that is not a real date, and the Catch below
            ' rethrows it. All later date checks depend on aSwkInp.
            aSwkInp = Date.Parse(docText.ToString())

            '新規入力の場合、伝票日付をチェック
            If (_flgNew) Then

                '会計年度項目チェック
                If (_khnjh.Kaiszndksete_date <= aSwkInp AndAlso _khnjh.Kaikkknend_date >= aSwkInp AndAlso _khnjh.Dnpysiban_no > Cylelix.BRA.Nichijou.Common.NCJConst.NCJ_MAX_SWK_COUNT) OrElse
                   (_khnjh.Kaikkknend_date < aSwkInp AndAlso nichijouCommonPlayer.add3Month(_khnjh.Kaikkknend_date) >= aSwkInp AndAlso _khnjh.Dnpysiban_jnd_no > Cylelix.BRA.Nichijou.Common.NCJConst.NCJ_MAX_SWK_COUNT) Then
                    BRAMsgBox.Show(Me, "AZM027E", Cylelix.BRA.Nichijou.Common.NCJConst.NCJ_MAX_SWK_COUNT)
                    TxtYear.Focus()
                    Return False
                End If

            Else

                ' Only the first filtered slip is used. If none match, aSwkJkn keeps its default
                ' value, Date.MinValue.
                aSwk = aSwk.Where(AddressOf IsTargetSwk).Select(AddressOf SelectSwk).ToList()
                If aSwk IsNot Nothing AndAlso aSwk.Count > 0 Then
                    If aSwk(0).Shse_cnt >= 9 Then
                        BRAMsgBox.Show(Me, "AZM024W", ConverNullToEmpty(aSwk(0).Dnpy_main_no))
                        TxtDay.Focus()
                        Return False
                    End If
                    ' The original slip date is kept so the year-end crossing check further down
                    ' can compare it with the new date.
                    aSwkJkn = aSwk(0).Denp_date
                End If

            End If


            '単票モード以外で、入力行が1行以下の場合
            If Not _isSingle AndAlso _lastInputRow < 1 Then

                BRAMsgBox.Show(Me, "BAM003E")
                Me.TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(0, "CmcKarikataCode")
                'エラーの場合、編集を再開
                Me.TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            End If
            'AZM006E　伝票番号が101を超えている場合 トライアル版のチェック
            If pcheck.GetTrialEdition() Then
                ' For example, 60 plus 42 gives 102, which exceeds 101 and blocks registration in
                ' the trial edition.
                If _khnjh.Dnpysiban_no + _khnjh.Dnpysiban_jnd_no > 101 Then
                    BRAMsgBox.Show(Me, "AZM006E")
                    Me.TxtDay.Focus()
                    Return False
                End If
            End If


            '会計年度の範囲をチェックする。
            'AZM017E
            If _khnjh.Kaiszndksete_date > aSwkInp OrElse nichijouCommonPlayer.add3Month(_khnjh.Kaikkknend_date) < aSwkInp Then
                BRAMsgBox.Show(Me, "AZM017E")
                Me.TxtYear.Focus()
                Return False
            End If

            '20100224
            If Not _flgNew Then
                ' An edited slip may not move from one side of the fiscal year end to the other.
                ' If no original slip matched, aSwkJkn is Date.MinValue, so any new date after
                ' year end is rejected.
                If (_khnjh.Kaikkknend_date >= aSwkJkn AndAlso _khnjh.Kaikkknend_date < aSwkInp) OrElse
                   (_khnjh.Kaikkknend_date < aSwkJkn AndAlso _khnjh.Kaikkknend_date >= aSwkInp) Then
                    BRAMsgBox.Show(Me, "AZM055E", ConverNullToEmpty(CInt(SakujoHosiKeigen(LblDenpyuNo.Text))))
                    Me.TxtYear.Focus()
                    Return False
                End If
            End If

            ' The debit and credit totals are read from the first column footer and must be equal.
            If CDec(Me.TblFrkeDnpyNyryList.ColumnFooters.First.Cells("LbcTotalKrktMoney").Value) <> _
                CDec(Me.TblFrkeDnpyNyryList.ColumnFooters.First.Cells("LbcTotalKsktMoney").Value) Then
                BRAMsgBox.Show(Me, "BAM002E")
                Me.TblFrkeDnpyNyryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(0, "TbcKarikataKingaku")
                'エラーの場合、編集を再開
                Me.TblFrkeDnpyNyryList.BeginEdit(False)
                Return False
            End If

            'ロック判定
            If _lockMode <> 2 Then
                If (nyryklockTbl.Kkn1str_date <= aSwkInp AndAlso aSwkInp <= nyryklockTbl.Kkn1end_date) OrElse
                   (nyryklockTbl.Kkn2str_date <= aSwkInp AndAlso aSwkInp <= nyryklockTbl.Kkn2end_date) OrElse
                   (nyryklockTbl.Kkn3str_date <= aSwkInp AndAlso aSwkInp <= nyryklockTbl.Kkn3end_date) Then
                    BRAMsgBox.Show(Me, "BAM000E")
                    Me.TxtYear.Focus()
                    Return False
                End If
            End If

        Catch
            ' Throw without an argument keeps the original stack trace, and Finally still logs
            ' METHOD_END on every path, including the early Returns.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

        Return True

    End Function

#End Region
End Class
End Namespace
