Imports System.Drawing.Printing
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
    Partial Public Class IP02Form

#Region "メソッド"
        ''' <summary>
        ''' 重複仕訳一覧に値を設定する
        ''' </summary>
        ''' <param name="jfkswkList">重複仕訳リスト（グループごとに区分 0/1 が交互に付く）</param>
        Private Sub SetTblJfkSelectList(jfkswkList As List(Of JfkswkList))
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The grid is rebuilt with one row per entry, in the order given.
                TblJfkSelectList.Rows.Clear()
                For Each jfk As JfkswkList In jfkswkList
                    Dim swk As T001_swk = jfk.JfkSwkData
                    Dim row As Row = TblJfkSelectList.Rows(TblJfkSelectList.Rows.Add())
                    row.Tag = swk
                    ' The year is shown as two digits, so 2024 shows "24". Month and day are not
                    ' zero-padded.
                    row.Cells("TbcDenpdateYear").Value = swk.Denp_date.Year.ToString.Substring(2, 2)
                    row.Cells("TbcDenpdateMonth").Value = CStr(swk.Denp_date.Month)
                    row.Cells("TbcDenpdateDay").Value = CStr(swk.Denp_date.Day)
                    row.Cells("TbcDenpNo").Value = CStr(swk.Dnpy_main_no)
                    ' FormatKngk shows zero or missing amounts as blank.
                    row.Cells("TbcKrktMoney").Value = FormatKngk(swk.Krkt_kmk_kngk)
                    row.Cells("CmcKrktZeiKbn").Value = GetZeiKbnMei(swk.Krkt_z_kbn)
                    row.Cells("CmcKrktKmkCd").Value = swk.Krkt_kmk_cd
                    row.Cells("TbcKrktHjKmkCd").Value = swk.Krkt_hj_kmk_cd
                    ' With "", GetKmkMei returns the account name. With a sub code, it returns the
                    ' sub-account name, or "" when that code is only spaces.
                    row.Cells("LbcKrktKmkMei").Value = GetKmkMei(swk.Krkt_kmk_cd, "")
                    row.Cells("LbcKrktHjKmkMei").Value = GetKmkMei(swk.Krkt_kmk_cd, swk.Krkt_hj_kmk_cd)
                    row.Cells("TbcTkyMei").Value = swk.Tky_mei
                    row.Cells("CmcKsktKmkCd").Value = swk.Kskt_kmk_cd
                    row.Cells("TbcKsktHjKmkCd").Value = swk.Kskt_hj_kmk_cd
                    row.Cells("LbcKsktKmkMei").Value = GetKmkMei(swk.Kskt_kmk_cd, "")
                    row.Cells("LbcKsktHjKmkMei").Value = GetKmkMei(swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd)
                    row.Cells("TbcKsktMoney").Value = FormatKngk(swk.Kskt_kmk_kngk)
                    row.Cells("CmcKsktZeiKbn").Value = GetZeiKbnMei(swk.Kskt_z_kbn)
                    '重複のグループごとに背景色を替える
                    If jfk.GroupKbn = 1 Then
                        For Each cell As Cell In row.Cells
                            cell.Style.BackColor = Color.LightCyan
                        Next
                    End If
                Next

                ' Button F10 is enabled only while the list has rows.
                BtnF10.Enabled = TblJfkSelectList.Rows.Count > 0
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 科目名（補助科目コード指定時は補助科目名）を取得する
        ''' </summary>
        Private Function GetKmkMei(kmkCd As String, hjKmkCd As String) As String
            ' Null codes become "" and both codes are trimmed before matching.
            Dim kmk As String = NXStringUtil.Trim(If(kmkCd, ""))
            Dim hj As String = NXStringUtil.Trim(If(hjKmkCd, ""))
            ' An all-space sub code returns "" rather than the account name. For example, ("191",
            ' "   ") gives "", while ("191", "") and ("191", Nothing) look up the account itself,
            ' because Nothing equals "" in VB string comparison.
            If kmk = "" OrElse (hjKmkCd <> "" AndAlso hj = "") Then
                Return ""
            End If
            ' Both sides are trimmed and null-mapped, so stored padding does not block a match.
            Dim found = _knjkmkList.FirstOrDefault(Function(k) NXStringUtil.Trim(If(k.Kmk_cd, "")) = kmk AndAlso NXStringUtil.Trim(If(k.Hj_kmk_cd, "")) = hj)
            Return If(found Is Nothing, "", found.Kmk_mei)
        End Function

        ''' <summary>
        ''' 税区分名を取得する
        ''' </summary>
        Private Function GetZeiKbnMei(zKbn As Byte?) As String
            Dim code As ZeikubunCode = ZeikubunCode.Create(zKbn)
            ' A Nothing result from Create is shown as blank.
            Return If(code Is Nothing, "", code.DisplayFullName)
        End Function

        ''' <summary>
        ''' 金額を表示用に編集する（0 と未設定は空白）
        ''' </summary>
        Private Function FormatKngk(kngk As Decimal?) As String
            ' For example, 0 and Nothing give "", while 1234 is formatted with the shared pattern.
            If Not kngk.HasValue OrElse kngk.Value = 0 Then
                Return ""
            End If
            Return NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kngk.Value)
        End Function
#End Region

#Region "イベント"
        ''' <summary>
        ''' 印刷ボタンの処理（重複仕訳一覧を仕訳帳の様式で印刷する）
        ''' </summary>
        Private Sub BtnF1_Click(sender As Object, e As EventArgs)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' An empty list shows AZM004E and never opens the print dialog.
                If TblJfkSelectList.Rows.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM004E")
                    Return
                End If

                ' The print dialog learns the calling screen and starts with no page count, and
                ' its outcome is read back from NCJ.IF_FF01_CloseKbn.
                BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "IP02")
                BRASession.SetAttribute("NCJ.IF_ReportPages", Nothing)
                Dim ff01Form As New FF01Form
                ff01Form.ShowDialog()
                ff01Form.Dispose()

                Dim closeKbn As String = CStr(BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))
                ' Close kind "4" prints and "3" previews; any other value skips printing and goes
                ' straight to removing the session keys.
                If closeKbn = "4" OrElse closeKbn = "3" Then
                    Dim printersetting As PrinterSettings = CType(BRASession.GetAttribute("NCJ.IF_Printer"), PrinterSettings)
                    ' A missing or invalid printer shows ZZM002E and stops.
                    If printersetting Is Nothing OrElse Not printersetting.IsValid Then
                        BRAMsgBox.Show(Me, "ZZM002E")
                        Return
                    End If

                    Dim printCommon As New PrintCommon
                    printCommon.GamenId = "IP02"
                    Dim kmkcdflg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))
                    ' The flag selects the layout with code columns, LAB10Report, and fills the
                    ' codes. Otherwise LAB10Report_01 is used and the codes are left blank.
                    If kmkcdflg Then
                        printCommon.ReportDoc = New LAB10Report
                    Else
                        printCommon.ReportDoc = New LAB10Report_01
                    End If

                    '明細の作成
                    Dim meisaiList As New List(Of LAB10Data)
                    Dim kariTotal As Decimal = 0
                    Dim kashiTotal As Decimal = 0
                    ' Detail rows copy the displayed cell text, so zero amounts print blank just
                    ' as on screen.
                    For Each row As Row In TblJfkSelectList.Rows
                        Dim swk As T001_swk = CType(row.Tag, T001_swk)
                        Dim data As New LAB10Data
                        data.DenpYear = CStr(row.Cells("TbcDenpdateYear").Value)
                        data.DenpMonth = CStr(row.Cells("TbcDenpdateMonth").Value)
                        data.DenpDay = CStr(row.Cells("TbcDenpdateDay").Value)
                        data.DnpyuNo = CStr(row.Cells("TbcDenpNo").Value)
                        data.KrktKmkKngk = CStr(row.Cells("TbcKrktMoney").Value)
                        data.KrktZikbnMi = CStr(row.Cells("CmcKrktZeiKbn").Value)
                        data.CodeIn = If(kmkcdflg, swk.Krkt_kmk_cd, "")
                        data.KrktHjKmkCd = If(kmkcdflg, swk.Krkt_hj_kmk_cd, "")
                        data.KnjouKmkmiShu = CStr(row.Cells("LbcKrktKmkMei").Value)
                        data.HjoKmkMiShu = CStr(row.Cells("LbcKrktHjKmkMei").Value)
                        data.TkyMei = swk.Tky_mei
                        data.CodeOut = If(kmkcdflg, swk.Kskt_kmk_cd, "")
                        data.KsktHjKmkCd = If(kmkcdflg, swk.Kskt_hj_kmk_cd, "")
                        data.KsktKnjKmkmSh = CStr(row.Cells("LbcKsktKmkMei").Value)
                        data.KsktHjKmkmSh = CStr(row.Cells("LbcKsktHjKmkMei").Value)
                        data.KsktKmkKngk = CStr(row.Cells("TbcKsktMoney").Value)
                        data.KsktZikbnMi = CStr(row.Cells("CmcKsktZeiKbn").Value)
                        data.ChuhyuKbn = 1
                        data.FkguGyuTbn = 1
                        ' Totals use the raw amounts, counting a null as 0.
                        kariTotal += If(swk.Krkt_kmk_kngk, 0D)
                        kashiTotal += If(swk.Kskt_kmk_kngk, 0D)
                        meisaiList.Add(data)
                    Next
                    ' The total row goes last, and its count is taken before it is added, so it
                    ' counts only the detail rows.
                    Dim total As New LAB10Data
                    total.ChuhyuKbn = 1
                    total.DnpyuMisu = CStr(meisaiList.Count)
                    total.KrktKngkGuki = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kariTotal)
                    total.KsktKngkGuki = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kashiTotal)
                    meisaiList.Add(total)
                    For i As Integer = 0 To meisaiList.Count - 1
                        ' Every 24th entry, including the total row, gets LastLowTag 1. For
                        ' example, 30 entries mark only index 23.
                        meisaiList(i).LastLowTag = If((i + 1) Mod 24 = 0, 1, 0)
                    Next
                    printCommon.MeisaiData = meisaiList

                    'ヘッダーの作成
                    Dim headerData As New Collections.Specialized.StringDictionary
                    headerData.Add("TxtPrintDate", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg")), CStr(BRASession.GetAttribute("NCJ.IF_PrintDateString")), String.Empty))
                    headerData.Add("TxtJgynusiMei", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg")), _khnjhTbl.Jgynusi_mei, String.Empty))
                    headerData.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)
                    headerData.Add("TxtKainNo", If(CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg")), _khnjhTbl.Kain_no, String.Empty))
                    headerData.Add("StkTermFrom", NXDateFormat.Format("yyyy年M月d日", _khnjhTbl.Kaikkknstr_date.Value, NXDateFormatAttribute.DEFAULT))
                    headerData.Add("StkTermTo", NXDateFormat.Format("yyyy年M月d日", _khnjhTbl.Kaikkknend_date.Value, NXDateFormatAttribute.DEFAULT))
                    printCommon.HeaderData = headerData
                    printCommon.Printer = printersetting

                    ' Range "1" passes pages 0 to 0, and any other value takes the start and end
                    ' pages from the session.
                    If CStr(BRASession.GetAttribute("NCJ.IF_PrintHani")) = "1" Then
                        printCommon.StartPage = 0
                        printCommon.EndPage = 0
                    Else
                        printCommon.StartPage = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                        printCommon.EndPage = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                    End If

                    ' Close kind "4" prints, and otherwise, which can only be "3" here, a preview
                    ' is shown.
                    If closeKbn = "4" Then
                        printCommon.Print()
                    Else
                        printCommon.Preview()
                    End If
                End If

                ' The session keys used to talk to the print dialog are removed once printing is
                ' done or skipped.
                BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
                BRASession.RemoveAttribute("NCJ.IF_ReportPages")
                BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub
#End Region

    End Class
End Namespace
