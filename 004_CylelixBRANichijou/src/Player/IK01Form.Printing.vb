' Prints or previews the journal lines currently shown on screen. When the print button is
' clicked, any pending edits can first be saved. The FF01Form dialog then collects print options,
' which it passes back through BRASession attributes. Each row of _showSwkjrList becomes one
' LAB05Data line, with debit and credit account names and tax categories looked up from _knjkmkTbl
' and _available税区分CodeCollection. Those lines, plus header text taken from _khnjhTbl, are handed
' to PrintCommon for LAB05Report. On the paths that reach the end of the Try block, the session
' attributes used for the exchange are removed afterwards.
Option Strict Off

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player

Namespace Player

    Partial Public Class IK01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "フィールド"

#End Region '#Region "フィールド"

#Region "印刷処理"
        ''' <summary>
        ''' 印刷ボタン押下時イベントハンドラ
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub BtnF1_Click(sender As Object, e As EventArgs) Handles BtnF1.Click
            ' The method name is captured once so that the start, error and end log entries all
            ' carry the same label.
            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name
            Dim list As New T003_swkjr
            Dim NoFlg As Integer
            Dim FirstFlg As Boolean       '号表示の初回フラグ
            Dim KrktKmkKbn As String
            Dim KrktHjKmkKbn As String
            Dim KrktKmkCode As String
            Dim KsktKmkCode As String
            Dim HjKmkCode As String

            Try

                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ' The grid's GotFocus handler is detached before the dialogs below take and return
                ' focus, so its logic does not run during printing.
                RemoveHandler TblSwkjrList.GotFocus, AddressOf TblSwkjrList_GotFocus
                ' Commits any cell still being edited in the grid, so that _kousinFlg and
                ' _showSwkjrList reflect the user's last keystrokes before the unsaved-changes
                ' check.
                TblSwkjrList.EndEdit()

                Dim Result As DialogResult
                Dim TxtPrintSwkKbn As String()
                ' Unsaved changes give three outcomes: Yes saves and continues only if UpdateSwkjr
                ' succeeds; Cancel stops; No prints the on-screen data without saving.
                If _kousinFlg Then      '入力項目が変更された場合
                    ' Focus is moved to the button before the message box, so the prompt appears
                    ' with no grid cell in edit mode.
                    BtnF1.Focus()
                    Result = BRAMsgBox.Show(Me, "AZM037I")
                    If Result = System.Windows.Forms.DialogResult.Yes Then      '「はい」の場合、データの保存を行う
                        If Not UpdateSwkjr() Then
                            Exit Sub
                        End If
                    ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    Else            '「いいえ」の場合、その他処理を継続する
                    End If
                End If

                ' FF01Form reads this attribute to know that the IK01 screen opened it; it is set
                ' before the empty-list check.
                BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "IK01")
                ' With no rows to print, the dialog is never opened and the user gets an error
                ' message instead.
                If _showSwkjrList.Count = 0 Then
                    BRAMsgBox.Show(Me, "AZM004E")
                    Exit Sub
                End If
                ' The dialog is modal, so everything below runs only after the user has closed it;
                ' its choices are returned through the session attributes read next.
                Dim frm As New FF01Form
                frm.ShowDialog()
                frm.Dispose()

                ' A close code of "4" means print and "3" means preview (see the branch at the
                ' end); any other value skips straight to the session cleanup.
                Dim closeKbn As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()

                If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                    ' プリンタ設定の復元
                    Dim settings As Global.System.Drawing.Printing.PrinterSettings = _
                         CType(BRASession.GetAttribute("NCJ.IF_Printer"), Global.System.Drawing.Printing.PrinterSettings)
                    ' An invalid printer (for example, one removed since it was chosen) stops the
                    ' process with a message before any report data is built.
                    If settings.IsValid = False Then
                        BRAMsgBox.Show(Me, "ZZM002E")
                        Exit Sub
                    End If


                    ' The page range and flags are converted from session objects with CInt/CBool,
                    ' so FF01Form must have stored values that convert to these types.
                    Dim hani As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString()
                    Dim pageFrom As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                    Dim pageTo As Integer = CInt((BRASession.GetAttribute("NCJ.IF_PrintPageEnd")))
                    Dim isPrintDate As Boolean = CBool((BRASession.GetAttribute("NCJ.IF_PrintDateFlg")))
                    Dim strPrintDate As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString
                    Dim isPrintJgynusiMei As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                    Dim isPrintKainkNo As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))

                    ' PrintCommon is filled with screen ID, report layout, detail rows, header
                    ' dictionary, printer and page range, then asked to print or preview.
                    Dim reportClass As PrintCommon = New PrintCommon
                    reportClass.GamenId = "IK01"
                    reportClass.ReportDoc = New LAB05Report

                    Dim listData As New List(Of LAB05Data)
                    Dim i As Integer
                    Dim listCount As Integer = 0  '行カウンター
                    Dim No As String = ""
                    Dim BeforNo As String = ""
                    Dim ListT006Cd As List(Of T006_cd)
                    Dim T002_KnjkmkList As List(Of T002_knjkmk)
                    ' データ用変数
                    Dim chk As LAB05Data
                    'クラス属性の初期化
                    ListT006Cd = (From rec In _t006CodeRecordList
                                  Where rec.T006_cd起票元 = CommonConst.SYOHIN_KAKUTEI
                                  Order By rec.Out_no Select rec).ToList()
                    ' FirstFlg, NoFlg and list carry state across loop iterations to number
                    ' confirmed journal groups; they are initialised outside the loop for that
                    ' reason.
                    FirstFlg = True
                    ' One LAB05Data detail line is produced per displayed row, in display order.
                    For i = 0 To _showSwkjrList.Count - 1
                        chk = New Global.Cylelix.BRA.Nichijou.Common.LAB05Data
                        chk.KwdMei = ConverNullToEmpty(_showSwkjrList(i).Kwd_mei)

                        ' Debit-side account master lookup: a code of Nothing or exactly three
                        ' spaces counts as blank. With both account and sub-account present, the
                        ' match is on both codes.
                        T002_KnjkmkList = New List(Of T002_knjkmk)
                        '振替
                        If Not _showSwkjrList(i).Krkt_kmk_cd Is Nothing AndAlso _
                        Not _showSwkjrList(i).Krkt_kmk_cd.Equals("   ") AndAlso _
                        Not _showSwkjrList(i).Krkt_hj_kmk_cd Is Nothing AndAlso _
                        Not _showSwkjrList(i).Krkt_hj_kmk_cd.Equals("   ") Then
                            KrktKmkKbn = _showSwkjrList(i).Krkt_kmk_cd
                            KrktHjKmkKbn = _showSwkjrList(i).Krkt_hj_kmk_cd
                            T002_KnjkmkList = (From rec In _knjkmkTbl
                                        Where rec.Knkmk_cd = KrktKmkKbn AndAlso rec.Hjkmk_cd = KrktHjKmkKbn
                                        Select rec).ToList()
                        Else
                            ' With only the account code present and the sub-account blank, the
                            ' master is matched on the account code alone, which may return
                            ' several sub-account records.
                            If Not _showSwkjrList(i).Krkt_kmk_cd Is Nothing AndAlso
                            Not _showSwkjrList(i).Krkt_kmk_cd.Equals("   ") Then

                                If _showSwkjrList(i).Krkt_hj_kmk_cd Is Nothing OrElse _
                                _showSwkjrList(i).Krkt_hj_kmk_cd.Equals("   ") Then
                                    KrktKmkKbn = _showSwkjrList(i).Krkt_kmk_cd
                                    T002_KnjkmkList = (From rec In _knjkmkTbl
                                                Where rec.Knkmk_cd = KrktKmkKbn
                                                Select rec).ToList()
                                End If
                            End If

                        End If
                        ' Tax fields default to empty, so they remain blank whenever any condition
                        ' below fails.
                        chk.KrktZKbn = ""
                        chk.KrktZKbnMei = ""
                        ' 【処理日】税区分コードをセットする
                        If _khnjhTbl.Tndshhiz_flg = True AndAlso T002_KnjkmkList.Count > 0 Then
                            ' Kind 1 prints the tax category for every matched account; kind 2
                            ' prints it only when the first matched master record has Knikz_flg
                            ' set. The row must also hold a tax code.
                            If _khnjhTbl.Tndshhiz_kbn = 1 OrElse _
                            (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso T002_KnjkmkList(0).Knikz_flg = True) Then
                                If _showSwkjrList(i).Krkt_z_kbn.HasValue Then
                                    ' The row's byte tax code is compared with each available
                                    ' code's IDNumber; the first match supplies the displayed
                                    ' number and name.
                                    For Each rec As ZeikubunCode In _available税区分CodeCollection
                                        Dim zeikbncd As Byte = CByte(rec.IDNumber)
                                        If _showSwkjrList(i).Krkt_z_kbn = zeikbncd Then
                                            chk.KrktZKbn = rec.DisplayedNumber
                                            chk.KrktZKbnMei = rec.Name
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If

                        ' Names are filled only when the account code has non-whitespace text;
                        ' otherwise all four debit fields are blanked.
                        If Not String.IsNullOrWhiteSpace(_showSwkjrList(i).Krkt_kmk_cd) Then

                            Dim KrktKmkMei As String()
                            Dim KrktHjKmkMei As String()


                            KrktKmkCode = ConverNullToEmpty(_showSwkjrList(i).Krkt_kmk_cd)
                            chk.KrktKmkCd = KrktKmkCode
                            KrktKmkMei = (From rec In _knjkmkTbl
                                          Where rec.Knkmk_cd = KrktKmkCode
                                          Select rec.Knkmk_mei).ToArray


                            ' Under Option Strict Off the integer Length is used as a Boolean, so
                            ' any non-zero count is True and the first matching name is taken.
                            If KrktKmkMei.Length Then
                                chk.KrktKmkMei = KrktKmkMei(0)
                            Else
                                chk.KrktKmkMei = ""
                            End If

                            HjKmkCode = ConverNullToEmpty(_showSwkjrList(i).Krkt_hj_kmk_cd)
                            chk.KrktHjKmkCd = HjKmkCode
                            ' A Nothing sub-account gives an empty name. Any other value,
                            ' including spaces, is looked up with the account code, and an empty
                            ' name results when nothing matches.
                            If _showSwkjrList(i).Krkt_hj_kmk_cd Is Nothing Then
                                chk.KrktHjKmkMei = String.Empty
                            Else
                                KrktHjKmkMei = (From rec In _knjkmkTbl
                                                Where rec.Knkmk_cd = KrktKmkCode AndAlso rec.Hjkmk_cd = HjKmkCode
                                                Select rec.Hjkmk_mei).ToArray

                                If KrktHjKmkMei.Length Then
                                    chk.KrktHjKmkMei = KrktHjKmkMei(0)
                                Else
                                    chk.KrktHjKmkMei = ""
                                End If
                            End If
                        Else
                            chk.KrktKmkCd = ""
                            chk.KrktKmkMei = ""
                            chk.KrktHjKmkCd = ""
                            chk.KrktHjKmkMei = ""
                        End If
                        ' The summary text is copied as is, with Nothing turned into an empty
                        ' string.
                        chk.TkyMei = ConverNullToEmpty(_showSwkjrList(i).Tky_mei)

                        ' The credit side repeats the debit-side name lookup, using the Kskt
                        ' fields.
                        If Not String.IsNullOrWhiteSpace(_showSwkjrList(i).Kskt_kmk_cd) Then

                            Dim KsktKmkMei As String()
                            Dim KsktHjKmkMei As String()


                            KsktKmkCode = ConverNullToEmpty(_showSwkjrList(i).Kskt_kmk_cd)
                            chk.KsktKmkCd = KsktKmkCode
                            KsktKmkMei = (From rec In _knjkmkTbl
                                          Where rec.Knkmk_cd = KsktKmkCode
                                          Select rec.Knkmk_mei).ToArray


                            If KsktKmkMei.Length Then
                                chk.KsktKmkMei = KsktKmkMei(0)
                            Else
                                chk.KsktKmkMei = ""
                            End If

                            HjKmkCode = ConverNullToEmpty(_showSwkjrList(i).Kskt_hj_kmk_cd)
                            chk.KsktHjKmkCd = HjKmkCode
                            If _showSwkjrList(i).Kskt_hj_kmk_cd Is Nothing Then
                                chk.KsktHjKmkMei = ""
                            Else
                                KsktHjKmkMei = (From rec In _knjkmkTbl
                                                Where rec.Knkmk_cd = KsktKmkCode AndAlso rec.Hjkmk_cd = HjKmkCode
                                                Select rec.Hjkmk_mei).ToArray


                                If KsktHjKmkMei.Length Then
                                    chk.KsktHjKmkMei = KsktHjKmkMei(0)
                                Else
                                    chk.KsktHjKmkMei = ""
                                End If
                            End If
                        Else
                            chk.KsktKmkCd = ""
                            chk.KsktKmkMei = ""
                            chk.KsktHjKmkCd = ""
                            chk.KsktHjKmkMei = ""
                        End If

                        '振替税区分
                        T002_KnjkmkList = New List(Of T002_knjkmk)
                        '振替
                        If Not _showSwkjrList(i).Kskt_kmk_cd Is Nothing AndAlso _
                        Not _showSwkjrList(i).Kskt_kmk_cd.Equals("   ") AndAlso _
                        Not _showSwkjrList(i).Kskt_hj_kmk_cd Is Nothing AndAlso _
                        Not _showSwkjrList(i).Kskt_hj_kmk_cd.Equals("   ") Then
                            ' The credit-side tax lookup reuses the debit variables KrktKmkKbn and
                            ' KrktHjKmkKbn as scratch, with the same blank rules as the debit
                            ' side.
                            KrktKmkKbn = _showSwkjrList(i).Kskt_kmk_cd
                            KrktHjKmkKbn = _showSwkjrList(i).Kskt_hj_kmk_cd
                            T002_KnjkmkList = (From rec In _knjkmkTbl
                                        Where rec.Knkmk_cd = KrktKmkKbn AndAlso rec.Hjkmk_cd = KrktHjKmkKbn
                                        Select rec).ToList()
                        Else
                            If Not _showSwkjrList(i).Kskt_kmk_cd Is Nothing AndAlso
                            Not _showSwkjrList(i).Kskt_kmk_cd.Equals("   ") Then

                                If _showSwkjrList(i).Kskt_hj_kmk_cd Is Nothing OrElse _
                                _showSwkjrList(i).Kskt_hj_kmk_cd.Equals("   ") Then
                                    KrktKmkKbn = _showSwkjrList(i).Kskt_kmk_cd
                                    T002_KnjkmkList = (From rec In _knjkmkTbl
                                                Where rec.Knkmk_cd = KrktKmkKbn
                                                Select rec).ToList()
                                End If
                            End If

                        End If
                        ' The credit tax category follows the same Tndshhiz_flg and Tndshhiz_kbn
                        ' rules as the debit side, but uses the credit-side master match and
                        ' Kskt_z_kbn.
                        chk.KsktZKbn = ""
                        chk.KsktZKbnMei = ""
                        ' 【処理日】税区分コードをセットする
                        If _khnjhTbl.Tndshhiz_flg = True AndAlso T002_KnjkmkList.Count > 0 Then
                            If _khnjhTbl.Tndshhiz_kbn = 1 OrElse _
                            (_khnjhTbl.Tndshhiz_kbn = 2 AndAlso T002_KnjkmkList(0).Knikz_flg = True) Then
                                If _showSwkjrList(i).Kskt_z_kbn.HasValue Then
                                    For Each rec As ZeikubunCode In _available税区分CodeCollection
                                        Dim zeikbncd As Byte = CByte(rec.IDNumber)
                                        If _showSwkjrList(i).Kskt_z_kbn = zeikbncd Then
                                            chk.KsktZKbn = rec.DisplayedNumber
                                            chk.KsktZKbnMei = rec.Name
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        'フッター処理へ
                        ' 確定行の場合
                        If _showSwkjrList(i).Fkg_kbn = 2 Then

                            '確定行の場合の処理へ
                            If NoFlg = 0 Then
                                ' The first confirmed row seeds list, so that its own Swkjr_no
                                ' does not count as a change.
                                If FirstFlg Then
                                    list = _showSwkjrList(i)
                                End If
                            End If
                            Dim beforeHaita As Integer
                            beforeHaita = _showSwkjrList(i).Swkjr_no
                            ' For confirmed rows, each new Swkjr_no moves to the next code in
                            ' ListT006Cd (sorted by Out_no) and wraps at the end. With 3 codes and
                            ' confirmed numbers 5,5,7,9,11, the indexes are 0,0,1,2,0.
                            If Not beforeHaita.Equals(list.Swkjr_no) Then
                                list = _showSwkjrList(i)
                                NoFlg = NoFlg + 1
                                If NoFlg = ListT006Cd.Count Then
                                    NoFlg = 0
                                End If
                            End If
                            ' ListT006Cd must hold at least one code for this indexing to work;
                            ' otherwise the exception goes to the Catch block.
                            chk.FkgKbn = ListT006Cd(NoFlg).Out_cd
                            FirstFlg = False
                        Else
                            ' Rows whose Fkg_kbn is not 2 get an empty mark, and they leave NoFlg
                            ' and list unchanged.
                            chk.FkgKbn = ""
                        End If

                        ' The journal number is printed only on the first of consecutive rows
                        ' sharing it: numbers 10,10,11 print as "10", "", "11".
                        If i > 0 AndAlso _showSwkjrList(i - 1).Swkjr_no = _showSwkjrList(i).Swkjr_no Then
                            chk.No = ""
                        Else
                            chk.No = (_showSwkjrList(i).Swkjr_no).ToString()
                        End If
                        listData.Add(chk)
                    Next i

                    reportClass.MeisaiData = listData

                    ' The keys added here must match the header field names that the report layout
                    ' expects.
                    Dim Hdic As New System.Collections.Specialized.StringDictionary

                    '「処申出力」が真の場合
                    If isPrintDate = True Then
                        '「選仮出力」が真の場合
                        If _khnjhTbl.Ksnswkhasezm_flg = True Then
                            ' When Ksnswkhasezm_flg is set, the printed date is wrapped in
                            ' asterisks, so a date string "D" appears as "*D*".
                            Hdic.Add("TxtPrintDate", "*" & strPrintDate & "*")
                        Else
                            Hdic.Add("TxtPrintDate", strPrintDate)
                        End If
                    Else
                        Hdic.Add("TxtPrintDate", String.Empty)
                    End If

                    Const DateFlg As String = "2"
                    ' The header's journal-type caption is the description of the first SWKJR_KBN
                    ' code record whose Out_cd is "2".
                    TxtPrintSwkKbn = (From rec In _t006CodeRecordList
                                      Where rec.T006_cd起票元 = CommonConst.SWKJR_KBN AndAlso rec.Out_cd = DateFlg
                                      Select rec.Kgm_setumei).ToArray
                    If Not TxtPrintSwkKbn Is Nothing Then
                        Hdic.Add("TxtPrintSwkKbn", (TxtPrintSwkKbn)(0))
                    End If

                    If isPrintJgynusiMei = True Then
                        ' The business-owner name prints only when the option was ticked; the
                        ' office name is always included.
                        Hdic.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                    Else
                        Hdic.Add("TxtJgynusiMei", String.Empty)
                    End If
                    Hdic.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)

                    If isPrintKainkNo = True Then
                        ' The member number is cut to its first 8 characters, so a 12-character
                        ' value prints only its leading 8.
                        If _khnjhTbl.Kain_no.Length > 8 Then
                            Hdic.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                        Else
                            Hdic.Add("TxtKainNo", _khnjhTbl.Kain_no)
                        End If
                    Else
                        Hdic.Add("TxtKainNo", String.Empty)
                    End If

                    reportClass.HeaderData = Hdic


                    ' プリンター設定の保存
                    reportClass.Printer = settings

                    ' 「指定ページ」選択時以外は印刷範囲に最大値/最小値を設定する
                    If String.Equals(hani, "1") Then
                        reportClass.StartPage = 0
                        reportClass.EndPage = 0
                    Else
                        reportClass.StartPage = pageFrom
                        reportClass.EndPage = pageTo
                    End If

                    ' Close code "4" sends the report straight to the printer, and "3" opens a
                    ' preview.
                    If String.Equals(closeKbn, "4") Then
                        reportClass.Print()
                    Else
                        reportClass.Preview()
                    End If
                End If

                'セッション変数の復元（印刷及びプレビュー）
                BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
                ' Cleanup runs whether the user printed, previewed or closed the dialog otherwise,
                ' so stale options cannot carry over to the next print. An early Exit Sub or an
                ' exception skips it.
                BRASession.RemoveAttribute("NCJ.IF_ReportPages")
                BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
                BRASession.RemoveAttribute("NCJ.IF_Printer")
                BRASession.RemoveAttribute("NCJ.IF_PrintHani")
                BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
                BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
                BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
                BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
                BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
                BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

            Catch ex As Exception
                ' Any failure while building or printing is logged with message ZZM499E and then
                ' handed to the common exception handler, which deals with it on this form.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' Finally logs METHOD_END on every exit, including the early Exit Sub paths.
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


#End Region

    End Class
End Namespace
