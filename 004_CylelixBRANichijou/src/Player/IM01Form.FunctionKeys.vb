' Handles the function-key buttons of the manual-entry billing-detail form: print or preview the
' detail list (F1), switch the input mode of combo cells (F2), look up account codes (F7), load
' the billing-side detail list into the detail ledger and reset the form (F9), and open the
' row-edit panel (F10). The handlers talk to the dialogs they open (FF01Form, FG02Form) only
' through BRASession attributes. Each handler sets the keys before ShowDialog and reads the
' results after it closes. The handlers share the partial class's state: _mnnyrykTbl holds the
' detail rows, _knjkmkTbl and _kmkList hold the account names, _khnjhTbl holds the header values,
' and _isKousin marks unsaved edits. Each handler logs METHOD_START and METHOD_END around its
' work, and sends any exception to BRAExceptionHandler.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Collections.Specialized

Namespace Player
    '料金明細フォーム(手入力請求)
    Partial Public Class IM01Form
        Inherits BRABaseForm

        ''' <summary>
        ''' F1（発行）ボタン押下時のイベント
        ''' </summary>
        ''' <param name="sender">このイベントの送信元</param>
        ''' <param name="e">イベントによって生成された System.EventArgs</param>
        ''' <remarks>
        ''' </remarks>
        Private Sub BtnF1_Click(sender As Object, e As EventArgs) Handles BtnF1.Click

            ' Handles F1. It may save pending edits first, then lets FF01Form collect the print
            ' options. It turns _mnnyrykTbl into LAB07Data rows, fills the LAB07Report header, and
            ' prints or previews through PrintCommon. The Finally block still writes METHOD_END
            ' when the method returns early.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                '「METHOD_START」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' 発行ボタンへフォーカス設定
                BtnF1.Focus()

                Dim ret As DialogResult
                ' When _isKousin is set, AZM037I asks whether to save. Yes saves first and
                ' continues. Cancel stops the whole print. Any other answer continues with the
                ' data as it stands, without saving.
                If _isKousin Then
                    ret = BRAMsgBox.Show(Me, "AZM037I")
                    If ret = Windows.Forms.DialogResult.Yes Then
                        ' データ が 更新 判定 中なら、更新する
                        If InsertMnnyryk() = False Then
                            ' If the form's InsertMnnyryk reports failure, nothing is printed, so
                            ' the report never shows data that failed to save.
                            Return
                        End If
                    ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                        Return
                    End If
                End If

                '********************************************************
                '*データ生成処理　ここから
                '********************************************************

                ' 前面フォームIDを設定
                BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "IM01")

                Dim pageCount As Integer
                If _mnnyrykTbl.Count Mod 24 = 0 Then
                    pageCount = _mnnyrykTbl.Count \ 24
                Else
                    pageCount = _mnnyrykTbl.Count \ 24 + 1
                End If


                '出力データなしの場合、警告メッセージ「対象となるデータが存在しません。」を出力し処理終了
                If _mnnyrykTbl.Count = 0 Then
                    ' This check runs after the origin-screen key is set, so on this path that key
                    ' stays in the session.
                    Call BRAMsgBox.Show(Me, "AZM004E")
                    Return
                End If

                ' FF01Form runs modally. On close it leaves its choices in the NCJ.IF_* session
                ' keys that are read below.
                Dim fF01Fm As New FF01Form()
                fF01Fm.ShowDialog()

                Dim closeKbn As String = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()

                ' Close value "4" prints and "3" previews. Any other value skips all report
                ' building but still reaches the cleanup of the session keys below.
                If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                    Dim printer As PrinterSettings = DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"), PrinterSettings)

                    ' An invalid printer ends the method before the session keys are removed.
                    If Not printer.IsValid Then
                        Call BRAMsgBox.Show(Me, "ZZM002E")
                        Exit Sub
                    End If

                    ' The page range, date and flag values are all read and converted up front. A
                    ' missing key would raise an exception here and go to the Catch block.
                    Dim printHani As String = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString()
                    Dim printPageStart As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                    Dim printPageEnd As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                    Dim printDateFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                    Dim printDateStr As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString()
                    Dim jgynusimeiFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                    Dim kainNoFlg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))
                    Dim printDoc As New Common.PrintCommon()
                    printDoc.GamenId = "IM01"
                    '帳票をセット
                    printDoc.ReportDoc = New LAB07Report()


                    Dim meisaiData As New List(Of LAB07Data)
                    ' i counts the printed row numbers. It grows only when the department name
                    ' starts a new group, so rows that share a group share one number.
                    Dim i As Integer = 0
                    '１レコード前の（明細）取引先部名
                    Dim trhkBrMei2Bfr As String = ""
                    '１レコード前の（明細）取引先科目名
                    Dim trhkNyMei1Bfr As String = ""
                    '１レコード前の（明細）内容名
                    Dim trhkDtlMei1Bfr As String = ""


                    For index As Integer = 0 To _mnnyrykTbl.Count - 1

                        Dim LAB07Dataitem As New LAB07Data()



                        ' A repeated non-empty department name is blanked, together with its row
                        ' number. For names A, A, B the numbers come out as 1, "", 2. An empty
                        ' name never counts as a repeat, so each row with an empty name gets its
                        ' own number.
                        If Not _mnnyrykTbl(index).Trhk_br_mei = "" AndAlso _mnnyrykTbl(index).Trhk_br_mei = trhkBrMei2Bfr Then
                            LAB07Dataitem.No = ""
                            LAB07Dataitem.TrhkBrMei = ""
                        Else
                            LAB07Dataitem.No = (i + 1).ToString()
                            LAB07Dataitem.TrhkBrMei = _mnnyrykTbl(index).Trhk_br_mei
                            i = (i + 1)
                        End If

                        ' The three name columns are suppressed independently of each other. A
                        ' repeated item name is blanked even when the department changed on that
                        ' row, because each column is compared only with the raw value in the row
                        ' before it.
                        If Not _mnnyrykTbl(index).Trhk_ny_mei = "" AndAlso _mnnyrykTbl(index).Trhk_ny_mei = trhkNyMei1Bfr Then
                            LAB07Dataitem.TrhkNyMei = ""
                        Else
                            LAB07Dataitem.TrhkNyMei = _mnnyrykTbl(index).Trhk_ny_mei
                        End If

                        If Not _mnnyrykTbl(index).Trhk_dtl_mei = "" AndAlso _mnnyrykTbl(index).Trhk_dtl_mei = trhkDtlMei1Bfr Then
                            LAB07Dataitem.TrhkDtlMei = ""
                        Else
                            LAB07Dataitem.TrhkDtlMei = _mnnyrykTbl(index).Trhk_dtl_mei
                        End If

                        ' 科目明細入力台帳テーブルの貸借科目名称（借方科目）を取得

                        Dim key4K = _mnnyrykTbl(index).Krkt_kmk_cd
                        LAB07Dataitem.KrktKmkCd = key4K


                        ' Only the first entry in _knjkmkTbl with a matching code is used. If no
                        ' code matches, the name is left empty.
                        Dim kNameK = (From k2 In _knjkmkTbl Where k2.Kmk_cd = key4K Select k2.Kari_kmk_mei).ToArray()

                        If kNameK.Length > 0 Then
                            ' Names longer than 8 characters are cut to the first 8, so a
                            ' 10-character name prints as its first 8 characters.
                            If kNameK(0).Length > 8 Then
                                LAB07Dataitem.KrktKmkMei = kNameK(0).Substring(0, 8)
                            Else
                                LAB07Dataitem.KrktKmkMei = kNameK(0)
                            End If

                        Else
                            LAB07Dataitem.KrktKmkMei = ""
                        End If

                        Dim key5K = _mnnyrykTbl(index).Kskt_kmk_cd
                        LAB07Dataitem.KsktKmkCd = key5K


                        ' The credit side works the same way as the debit side, but uses
                        ' Kasi_kmk_mei instead of Kari_kmk_mei.
                        Dim kName5K = (From k2 In _knjkmkTbl Where k2.Kmk_cd = key5K Select k2.Kasi_kmk_mei).ToArray()

                        If kName5K.Length > 0 Then
                            If kName5K(0).Length > 8 Then
                                LAB07Dataitem.KsktKmkMei = kName5K(0).Substring(0, 8)
                            Else
                                LAB07Dataitem.KsktKmkMei = kName5K(0)
                            End If

                        Else
                            LAB07Dataitem.KsktKmkMei = ""
                        End If

                        meisaiData.Add(LAB07Dataitem)


                        '１レコード前の（明細）取引先部名
                        trhkBrMei2Bfr = _mnnyrykTbl(index).Trhk_br_mei
                        '１レコード前の（明細）取引先科目名
                        trhkNyMei1Bfr = _mnnyrykTbl(index).Trhk_ny_mei
                        '１レコード前の（明細）内容名
                        trhkDtlMei1Bfr = _mnnyrykTbl(index).Trhk_dtl_mei
                    Next

                    '帳票をセット
                    printDoc.MeisaiData = meisaiData

                    ' The header always carries all four keys. When an option is off, its key
                    ' holds an empty string.
                    Dim headerData As New StringDictionary()
                    If printDateFlg Then
                        headerData.Add("TxtPrintDate", printDateStr)
                    Else
                        headerData.Add("TxtPrintDate", String.Empty)
                    End If
                    If jgynusimeiFlg Then
                        headerData.Add("TxtJgynusiMei", _khnjhTbl.Jgynusi_mei)
                    Else
                        headerData.Add("TxtJgynusiMei", String.Empty)
                    End If
                    headerData.Add("TxtJgyshoMei", _khnjhTbl.Jgysho_mei)
                    If kainNoFlg Then
                        ' The member number is cut to its first 8 characters, the same limit used
                        ' for the account names.
                        If _khnjhTbl.Kain_no.Length > 8 Then
                            headerData.Add("TxtKainNo", _khnjhTbl.Kain_no.Substring(0, 8))
                        Else
                            headerData.Add("TxtKainNo", _khnjhTbl.Kain_no)
                        End If
                    Else
                        headerData.Add("TxtKainNo", String.Empty)
                    End If
                    printDoc.HeaderData = headerData
                    'ページサイズをセット
                    printDoc.Printer = printer

                    '印刷範囲をセット
                    If String.Equals(printHani, "1") Then
                        ' Range choice "1" passes 0 for both the start and end page. Any other
                        ' choice passes the page numbers entered in FF01Form.
                        printDoc.StartPage = 0
                        printDoc.EndPage = 0
                    Else
                        printDoc.StartPage = printPageStart
                        printDoc.EndPage = printPageEnd
                    End If

                    ' Printing and preview use the same PrintCommon, so the data, header and
                    ' printer are the same in both.
                    If String.Equals(closeKbn, "4") Then
                        '印刷実行
                        printDoc.Print()
                    Else
                        'プレビュー表示
                        printDoc.Preview()
                    End If


                End If

                ' These keys are removed after a successful print or preview, and also when the
                ' dialog closed without printing. This way the next run of FF01Form does not read
                ' old values.
                BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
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
                '********************************************************
                '*データ生成処理　ここまで
                '********************************************************

            Catch ex As Exception
                ' Errors are logged under ZZM499E before the handler shows them. Nothing in this
                ' method rolls back a save that already happened.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                '「METHOD_END」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' F2 入力モード 切替ボタン押下時のイベント
        ''' </summary>
        ''' <param name="sender">このイベントの送信元</param>
        ''' <param name="e">イベントによって生成された System.EventArgs</param>
        ''' <remarks>
        ''' </remarks>
        Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click

            ' Handles F2. It toggles the IME mode of the current combo cell and of its open
            ' editor. The toggle does not touch a cell whose mode is Disable.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim beforeCell As Cell = Nothing
            Dim beforeControl As Control = Nothing
            Try

                '「METHOD_START」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Both values are taken before any change. The cell style and the editing control
                ' are then updated separately, so an editor that is already open also switches
                ' mode.
                beforeCell = TblNyrykJrList.CurrentCell
                beforeControl = TblNyrykJrList.EditingControl

                'CurrentCellがコンボボックスのみ
                If Not beforeCell Is Nothing AndAlso TypeOf beforeCell Is ComboBoxCell Then
                    ' The two account-code columns toggle between KatakanaHalf and Off. Any mode
                    ' other than KatakanaHalf, including Hiragana, switches to KatakanaHalf.
                    If beforeCell.Name = "CmcKrktKmkCd" OrElse beforeCell.Name = "CmcKsktKmkCd" Then
                        If beforeCell.Style.ImeMode <> ImeMode.Disable Then
                            If beforeCell.Style.ImeMode <> ImeMode.KatakanaHalf Then
                                beforeCell.Style.ImeMode = ImeMode.KatakanaHalf
                            Else
                                beforeCell.Style.ImeMode = ImeMode.Off
                            End If
                        End If
                    ElseIf beforeCell.Style.ImeMode <> ImeMode.Disable Then
                        ' Other combo columns toggle between Hiragana and Off in the same way.
                        If beforeCell.Style.ImeMode <> ImeMode.Hiragana Then
                            beforeCell.Style.ImeMode = ImeMode.Hiragana
                        Else
                            beforeCell.Style.ImeMode = ImeMode.Off
                        End If
                    End If
                End If
                ' The editing control is matched by the name of the current cell, so it gets the
                ' same toggle rule as the cell style above.
                If Not beforeControl Is Nothing AndAlso TypeOf beforeControl Is ComboBoxEditingControl Then
                    If beforeCell.Name = "CmcKrktKmkCd" OrElse beforeCell.Name = "CmcKsktKmkCd" Then
                        If beforeControl.ImeMode <> ImeMode.Disable Then
                            If beforeControl.ImeMode <> ImeMode.KatakanaHalf Then
                                beforeControl.ImeMode = ImeMode.KatakanaHalf
                            Else
                                beforeControl.ImeMode = ImeMode.Off
                            End If
                        End If
                    ElseIf beforeControl.ImeMode <> ImeMode.Disable Then
                        If beforeControl.ImeMode <> ImeMode.Hiragana Then
                            beforeControl.ImeMode = ImeMode.Hiragana
                        Else
                            beforeControl.ImeMode = ImeMode.Off
                        End If
                    End If
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                '「METHOD_END」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' F7 科目検索 押下時のイベント
        ''' </summary>
        ''' <param name="sender">このイベントの送信元</param>
        ''' <param name="e">イベントによって生成された System.EventArgs</param>
        ''' <remarks>
        ''' </remarks>
        Private Sub BtnF7_Click(sender As Object, e As EventArgs) Handles BtnF7.Click

            ' Handles F7. It passes the account list to FG02Form and writes the first selected
            ' code into the current cell. It then fills the matching debit or credit name and
            ' marks the row as changed.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            ' The dialog is created outside Try so that the Finally block can dispose of it even
            ' after an exception.
            Dim fG02Form As New FG02Form()
            Try
                '「METHOD_START」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' 科目検索ボタンへフォーカス設定
                BtnF7.Focus()

                ' 前面フォームIDを設定
                BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "IM01")

                ' FG02Form reads these keys to learn the calling screen, the button type (3), the
                ' list to show (_knjkmkTbl) and the start value (1). Only the selection key is
                ' removed afterwards.
                BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)

                BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkTbl)

                BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)

                fG02Form.ShowDialog()

                '選択された科目明細を取得
                Dim selectedKmkList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))

                ' A null or empty selection means the dialog was closed without a choice. In that
                ' case the grid is left as it was.
                If Not selectedKmkList Is Nothing AndAlso selectedKmkList.Count > 0 Then
                    '科目コードを入力項目へセット
                    TblNyrykJrList.CurrentCell.Value = selectedKmkList(0).Kmk_cd

                    ' The name is looked up in _kmkList, not in _knjkmkTbl, and only the first
                    ' match is used. If no entry matches, the name cell is set to an empty string.
                    Dim kNameK = (From k2 In _kmkList Where k2.Kmk_cd = selectedKmkList(0).Kmk_cd Select k2.Kari_kmk_mei).ToArray()
                    If TblNyrykJrList.CurrentCell.Name = "CmcKrktKmkCd" Then
                        '借科目名を行目へ取得
                        If kNameK.Length > 0 Then
                            TblNyrykJrList.CurrentRow.Cells("LbcKrktKmkMei").Value = kNameK(0)
                        Else
                            TblNyrykJrList.CurrentRow.Cells("LbcKrktKmkMei").Value = ""
                        End If
                    Else
                        ' Any cell other than the debit-code cell is treated as the credit side,
                        ' so the credit name is looked up.
                        kNameK = (From k2 In _kmkList Where k2.Kmk_cd = selectedKmkList(0).Kmk_cd Select k2.Kasi_kmk_mei).ToArray()
                        If kNameK.Length > 0 Then
                            TblNyrykJrList.CurrentRow.Cells("LbcKsktKmkMei").Value = kNameK(0)
                        Else
                            TblNyrykJrList.CurrentRow.Cells("LbcKsktKmkMei").Value = ""
                        End If
                    End If
                    ' Setting IsChanged on the row's tag marks this row as edited, just like
                    ' typing into it.
                    DirectCast(TblNyrykJrList.CurrentRow.Tag, MultiRowTagInfoMnnyryk).IsChanged = True
                End If

                ' The selection key is removed so that the next F7 cannot reuse this choice.
                BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' The dialog is disposed here because ShowDialog does not free the form when it
                ' closes.
                fG02Form.Dispose()
                '「METHOD_END」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' F9 確定 ボタン押下時のイベント
        ''' </summary>
        ''' <param name="sender">このイベントの送信元</param>
        ''' <param name="e">イベントによって生成された System.EventArgs</param>
        ''' <remarks>
        ''' </remarks>
        Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click

            ' Handles F9. After confirmation it reads the billing-side detail list through
            ' IM01FLayer and copies nine fields of each record into T005_mnnyryk. It then passes
            ' the whole list to the FLayer's InsertMnnyryk and reinitialises the form.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim iM01Fl As IM01FLayer
            Dim parentFm As Form = Nothing
            Try
                '「METHOD_START」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' 確定ボタンへフォーカス設定
                BtnF9.Focus()

                '確認メッセージ（IMM003W）を表示
                Dim ret As DialogResult = BRAMsgBox.Show(Me, "IMM003W")
                ' Any answer other than Yes leaves before parentFm is assigned, so the Finally
                ' block does not touch the cursor.
                If ret <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' The wait cursor goes on the parent form taken from the session, not on this
                ' form.
                parentFm = DirectCast(BRASession.GetAttribute("NCJ.IF_PARENT_Form"), Form)
                parentFm.Cursor = Cursors.WaitCursor
                iM01Fl = New IM01FLayer()
                ' An empty result still reaches InsertMnnyryk, with an empty list.
                Dim skkList As List(Of T013_skkymnnyryk) = iM01Fl.SearchSkkyMnnyrykkList()
                Dim mnnyrykData As New List(Of T005_mnnyryk)()

                ' Only these nine fields are copied into each new record. Other T005_mnnyryk
                ' members keep their defaults.
                For index As Integer = 0 To skkList.Count - 1

                    Dim mnnyryk As New T005_mnnyryk
                    mnnyryk.Trhk_br_no = skkList.Item(index).Trhk_br_no
                    mnnyryk.Trhk_br_mei = skkList.Item(index).Trhk_br_mei
                    mnnyryk.Trhk_ny_no = skkList.Item(index).Trhk_ny_no
                    mnnyryk.Trhk_ny_mei = skkList.Item(index).Trhk_ny_mei
                    mnnyryk.Trhk_dtl_no = skkList.Item(index).Trhk_dtl_no
                    mnnyryk.Trhk_dtl_mei = skkList.Item(index).Trhk_dtl_mei
                    mnnyryk.Krkt_kmk_cd = skkList.Item(index).Krkt_kmk_cd
                    mnnyryk.Kskt_kmk_cd = skkList.Item(index).Kskt_kmk_cd
                    mnnyryk.Gysh_menu_kbn = skkList.Item(index).Gysh_menu_kbn

                    '料金明細入力台帳をへ値設定
                    mnnyrykData.Add(mnnyryk)
                Next
                'FLayer連携 料金明細入力台帳をへデータを挿入する
                iM01Fl.InsertMnnyryk(mnnyrykData)

                '初期処理
                _selectRowNo = 0
                ' The selected row index is reset before InitForm runs, so the form reloads with
                ' the first row selected.
                InitForm()
                parentFm.Cursor = Cursors.Default

            Catch boomEx As BRASystemException
                ' BRASystemException goes straight to the handler without a ZZM499E log entry.
                ' Other exceptions are logged first.
                BRAExceptionHandler.Execute(Me, boomEx)
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' The cursor is restored here as well, so an exception after the wait cursor was
                ' set does not leave the parent form busy.
                If parentFm IsNot Nothing Then parentFm.Cursor = Cursors.Default
                '「METHOD_END」を行頭に出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub


        ''' <summary>
        ''' F10 行編集 クリック時のイベント
        ''' </summary>
        ''' <param name="sender">このイベントの送信元</param>
        ''' <param name="e">イベントによって生成された System.EventArgs</param>
        Private Sub BtnF10_Click(sender As Object, e As EventArgs) Handles BtnF10.Click

            ' Handles F10. It builds the enabled flags for the row-edit panel and then shows the
            ' panel.
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            ' New Boolean(5) makes six flags, indexed 0 to 5. Index 5 is never set, so it stays
            ' False.
            Dim list As Boolean() = New Boolean(5) {}
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                BtnF10.Focus()

                ' A row count of 1 turns off flags 0, 1 and 3. The values set here for flags 2 and
                ' 4 are replaced below. For example, RowCount 1 gives False, False, _canPaste,
                ' False, True, False.
                If TblNyrykJrList.RowCount - 1 = 0 Then

                    list(0) = False
                    list(1) = False
                    list(2) = False
                    list(3) = False
                    list(4) = True

                Else
                    list(0) = True
                    list(1) = True
                    list(2) = False
                    list(3) = True
                    list(4) = True
                End If

                ' Flag 4 depends only on the row count and is off from 999 rows upward. So
                ' RowCount 999 gives True, True, _canPaste, True, False, False.
                If TblNyrykJrList.RowCount >= 999 Then
                    list(4) = False
                Else
                    list(4) = True
                End If
                ' Flag 2 always follows _canPaste, whatever the row count.
                list(2) = _canPaste
                ' The flags are given to RowEdit before it becomes visible, so the panel appears
                ' with the right buttons enabled.
                RowEdit.RowEditEnabledList = list

                RowEdit.Visible = True


            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
End Namespace
