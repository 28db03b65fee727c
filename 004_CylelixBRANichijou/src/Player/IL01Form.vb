' Drives an editing screen whose grid, TblTkyJryList, holds one T004_tkyjr per row: a Tky_mei text
' plus two code/sub-code pairs (the Krkt and Kskt cell sets), checked against the master list
' _knjkmkTbl. Cell-level handlers resolve typed codes, keyword text and combo picks into code,
' Kmk_mei and sub-code cells, and mark each row's MultiRowTagInfoTkyjr tag as changed. After each
' change, _kousinFlg and BtnEnter.Enabled are recomputed from those tags and _isKsonRowDeleted.
' BtnEnter_Click validates changed rows, appends renumbered hidden rows, saves through IL01FLayer
' and then calls IL01Form_Load again. The F1/F7 handlers exchange data with other forms through
' BRASession keys, and the key handlers pass state forward through _checkResult.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Imports System.Text.RegularExpressions
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
''' <summary>
''' A WinForms screen built on BRABaseForm. Every handler wraps its work in start and end log
''' entries. Event handlers report failures through BRAExceptionHandler. Helper methods rethrow, so
''' the error reaches the handler that called them.
''' </summary>
Public Class IL01Form
    Inherits BRABaseForm

#Region "メンバー定数定義"

    ''' <summary>
    ''' The logger is named after the declaring type, so its entries carry the class name. Every
    ''' method pairs a METHOD_START entry with a METHOD_END entry written in Finally.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

#End Region


#Region "メンバー変数定義"

    ''' <summary>
    ''' 共通情報
    ''' </summary>
    Private _khnJhTbl As New T000_khnjh

    ''' <summary>
    ''' 科目マスタ
    ''' </summary>
    Private _knjkmkTbl As List(Of T002_knjkmk)

    ''' <summary>
    ''' 摘要テーブル
    ''' </summary>
    Private _tkyjrList As List(Of T004_tkyjr)

    ''' <summary>
    ''' 更新フラグ
    ''' </summary>
    Private _kousinFlg As Boolean

    ''' <summary>
    ''' エラーがあるかのフラグ
    ''' </summary>
    Private _hasError As Boolean

    ''' <summary>
    ''' The order of this list must match the order of the code combo items. AddNewLine adds one
    ''' DisplayMember per entry in list order, so combo item index i refers to entry i. CellLeave
    ''' and both code post-processing methods rely on that to turn an item index back into KjkmkCd,
    ''' KjkmkMei, HjkmkCd and HjkmkMei.
    ''' </summary>
    Private _knjkmkMstList As List(Of KnjkmkMst)

    ''' <summary>
    ''' 行貼り付く可能かのフラグ
    ''' </summary>
    Private _canPaste As Boolean = False

    ''' <summary>
    ''' コピー行内容
    ''' </summary>
    Private _copyRowClipboard As List(Of Object)

    ''' <summary>
    ''' コピー行が編集可能かのフラグ
    ''' </summary>
    Private _copyRowReadOnly As List(Of Boolean)

    ''' <summary>
    ''' キーボードの入力チェック結果
    ''' </summary>
    Private _checkResult As String = "1"

    ''' <summary>
    ''' テキストボックスの選択内容
    ''' </summary>
    Private _selectedStr As String

    ''' <summary>
    ''' 表示するコンボボックスがクリアするかのフラグ
    ''' </summary>
    Private _needClear As Boolean

    ''' <summary>
    ''' 表示科目選択処理中かのフラグ
    ''' </summary>
    Private _keyWordKmkFlg As Boolean = False

    ''' <summary>
    '''キーワード　表示科目からセットした値かのフラグ
    ''' </summary>
    Private _keyWordSeted As Boolean

    ''' <summary>
    ''' 起動中かのフラグ
    ''' </summary>
    Private _isLoad As Boolean = True

    ''' <summary>
    ''' 表示されない摘要データ
    ''' </summary>
    Private _hiddenTkyjrList As List(Of T004_tkyjr)

    ''' <summary>
    ''' 表示されている摘要データの中、削除されたデータがあるかのフラグ
    ''' </summary>
    Private _isKsonRowDeleted As Boolean

    ''' <summary>
    ''' 行選択の時、選択した行
    ''' </summary>
    Private _selectRowNo As Integer = 0

    ''' <summary>
    ''' スクロールしているかのフラグ
    ''' </summary>
    Private _scrolling As Boolean = False

    ''' <summary>
    ''' 入力行が編集モードに変わる時の相手科目コード
    ''' </summary>
    Private _motoKmkCd As String = ""

    ''' <summary>
    ''' 入力行が編集モードに変わる時の相手科目名
    ''' </summary>
    Private _motoKmkName As String = ""

    ''' <summary>
    ''' 入力行が編集モードに変わる時の相手補助科目コード
    ''' </summary>
    Private _motoHjKmkCd As String = ""

    ''' <summary>
    ''' 入力行が編集モードに変わる時の相手補助科目編集可能
    ''' </summary>
    Private _motoHjKmkCdKasei As Boolean

    ''' <summary>
    ''' 入力行が編集モードに変わる時の相手補助科目名
    ''' </summary>
    Private _motoHjKmkName As String = ""

    ''' <summary>
    ''' 入力行が編集モードに変わる時、行変更フラグ
    ''' </summary>
    Private _motoKoshinFlg As Boolean


    ''' <summary>
    ''' コンボマウス選択なのかのフラグ
    ''' </summary>
    Private _comboMouseSelected As Boolean = False

    ''' <summary>
    ''' 編集コントロールの右クリックメニュー（空）
    ''' </summary>
    Private ReadOnly _emptyContextMenu As New ContextMenuStrip()

#End Region

#Region "プライベートメソッド"

    ''' <summary>
    ''' 新しい行を追加
    ''' </summary>
    ''' <param name="currentRow">入力行</param>
    Private Sub AddNewLine(ByVal currentRow As GrapeCity.Win.MultiRow.Row)

        ' The method name is taken by reflection and used as the label for every log entry in this
        ' method. The same pattern repeats in the other methods.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' A fresh row is tagged IsNewLine True and IsChanged False. A blank row the user has
            ' not touched therefore does not count as a pending change, and deleting it does not
            ' force a save.
            Dim tag As New MultiRowTagInfoTkyjr
            tag.Tkyjr = New T004_tkyjr
            tag.IsNewLine = True
            tag.IsChanged = False

            ' Other handlers cast Row.Tag to MultiRowTagInfoTkyjr and read it without a Nothing
            ' check. Every row created while _isLoad is False must pass through here before those
            ' handlers touch it.
            currentRow.Tag = tag

            ' Both code combos get one item per master entry, in list order. The item at index i
            ' therefore corresponds to _knjkmkMstList(i).
            For i As Integer = 0 To _knjkmkMstList.Count - 1
                Dim mst As KnjkmkMst = _knjkmkMstList(i)
                CType(currentRow.Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
                CType(currentRow.Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(mst.DisplayMember)
            Next

            ' The dependent label and text cells start empty. Both sub-code cells start read-only;
            ' the code post-processing methods make them editable only once a chosen code's first
            ' master match has Hj_kmk_umu_kbn = 1.
            currentRow.Cells("LbcKrktKmkMei").Value = ""
            currentRow.Cells("TbcKrktHjKmkCd").Value = ""
            currentRow.Cells("TbcKrktHjKmkCd").ReadOnly = True
            currentRow.Cells("LbcKrktHjKmkMei").Value = ""
            currentRow.Cells("TbcTkyMei").Value = ""
            currentRow.Cells("LbcKsktKmkMei").Value = ""
            currentRow.Cells("TbcKsktHjKmkCd").Value = ""
            currentRow.Cells("TbcKsktHjKmkCd").ReadOnly = True
            currentRow.Cells("LbcKsktHjKmkMei").Value = ""

        Catch ex As Exception
            ' Rethrows so the calling event handler logs the failure and shows it.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F1ボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF1.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            'ボタンにフォーカスを移して編集中のデータを確定する	
            BtnF1.Focus()

            ' Cleared before the optional save, so the check below sees only the outcome of this
            ' click's BtnEnter_Click call.
            _hasError = False

            '変更されているデータが存在する場合、確認メッセージを表示する
            If _kousinFlg Then
                ' With unsaved changes, a Yes answer saves first and stops if that save set
                ' _hasError. Cancel abandons the F1 action. Any other answer continues, and
                ' printing uses _tkyjrList as it stands.
                Dim ret As DialogResult = BRAMsgBox.Show(Me, "AZM037I")
                If ret = DialogResult.Yes Then
                    BtnEnter_Click(Nothing, Nothing)
                    If _hasError Then
                        Exit Sub
                    End If
                ElseIf ret = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            '摘要日⾏なしの時、メッセージを表示して処理を中⽌する
            If _tkyjrList.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM004E")
                Exit Sub
            End If

            '通常処理を実⾏する
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "IL01")
            Dim fg01 As New FF01Form
            fg01.ShowDialog()
            ' Only close kinds "4" (print) and "3" (preview) build a report. Any other value skips
            ' straight to the session cleanup below.
            Dim closeKbn As String = CStr(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn"))
            If String.Equals(closeKbn, "4") OrElse String.Equals(closeKbn, "3") Then
                ' 印刷/プレビューボタンが押された時
                Dim printerSettings As Printing.PrinterSettings = CType(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_Printer"), Printing.PrinterSettings)
                If printerSettings.IsValid = False Then
                    BRAMsgBox.Show(Me, "ZZM002E")
                    Exit Sub
                End If
                ' These values are read with DirectCast, so each session key must hold a value of
                ' exactly the cast type.
                Dim hani As String = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintHani"), String)
                Dim pageStart As Integer = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintPageStart"), Integer)
                Dim pageEnd As Integer = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintPageEnd"), Integer)
                Dim dateFlg As Boolean = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintDateFlg"), Boolean)
                Dim dateString As String = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintDateString"), String)
                Dim jgysNameFlg As Boolean = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"), Boolean)
                Dim kainNoFlg As Boolean = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"), Boolean)

                '印刷用クラスの設定
                Dim printCls As New PrintCommon
                printCls.GamenId = "IL01"
                ' The report layout is LAB06Report, and it is filled with LAB06Data detail rows
                ' and a header dictionary.
                printCls.ReportDoc = New LAB06Report

                Dim meisaiList As New List(Of LAB06Data)
                Dim pageLine As Integer = 0
                Dim kmkCd As String
                Dim kmkName As String
                Dim hjKmkCd As String
                Dim hjKmkName As String

                kmkCd = ""
                hjKmkCd = ""
                kmkName = ""
                Dim i As Integer

                ' Builds one detail row per list entry. No is the 1-based position, so the third
                ' entry prints as "3".
                For i = 0 To _tkyjrList.Count - 1
                    Dim data As New LAB06Data
                    data.No = CStr(i + 1)
                    ' A Krkt code counts as present when it is not Nothing and not exactly three
                    ' spaces. Its Kmk_mei comes from the first master row with the same code, a
                    ' three-space Hj_kmk_cd and a Kmk_sub_cd that is not three spaces. If no row
                    ' matches, an empty string is printed.
                    If _tkyjrList(i).Krkt_kmk_cd IsNot Nothing AndAlso Not String.Equals(_tkyjrList(i).Krkt_kmk_cd, "   ") Then
                        kmkCd = ConverNullToEmpty(_tkyjrList(i).Krkt_kmk_cd)
                        data.KrktKmkCd = kmkCd
                        Dim knjkmks() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_sub_cd <> "   " AndAlso knjkmk.Kmk_cd = kmkCd AndAlso knjkmk.Hj_kmk_cd = "   " Select knjkmk.Kmk_mei).ToArray
                        If knjkmks.Length <> 0 Then
                            data.KrktKmkMei = knjkmks(0)
                        Else
                            data.KrktKmkMei = ""
                        End If
                        hjKmkCd = ConverNullToEmpty(_tkyjrList(i).Krkt_hj_kmk_cd)
                        data.KrktHjKmkCd = hjKmkCd

                        ' A sub-code that is Nothing or three spaces prints an empty name.
                        ' Otherwise the first master row matching both the code and the sub-code
                        ' supplies Kmk_mei.
                        If _tkyjrList(i).Krkt_hj_kmk_cd Is Nothing OrElse String.Equals(_tkyjrList(i).Krkt_hj_kmk_cd, "   ") Then
                            data.KrktHjKmkMei = ""
                        Else
                            Dim hjkmks() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_sub_cd <> "   " AndAlso knjkmk.Hj_kmk_cd = hjKmkCd AndAlso knjkmk.Kmk_cd = kmkCd Select knjkmk.Kmk_mei).ToArray
                            If hjkmks.Length <> 0 Then
                                data.KrktHjKmkMei = hjkmks(0)
                            Else
                                data.KrktHjKmkMei = ""
                            End If
                        End If
                    Else
                        ' With no Krkt code, all four Krkt fields print empty, whatever sub-code
                        ' the row holds.
                        data.KrktKmkCd = ""
                        data.KrktKmkMei = ""
                        data.KrktHjKmkCd = ""
                        data.KrktHjKmkMei = ""
                    End If

                    data.TkyMei = ConverNullToEmpty(_tkyjrList(i).Tky_mei)

                    ' The Kskt side follows the same steps, except that its sub-code counts as
                    ' blank when it trims to an empty string.
                    If _tkyjrList(i).Kskt_kmk_cd IsNot Nothing AndAlso Not String.Equals(_tkyjrList(i).Kskt_kmk_cd, "   ") Then
                        kmkCd = ConverNullToEmpty(_tkyjrList(i).Kskt_kmk_cd)
                        data.KsktKmkCd = kmkCd
                        Dim knjkmks() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_sub_cd <> "   " AndAlso knjkmk.Kmk_cd = kmkCd AndAlso knjkmk.Hj_kmk_cd = "   " Select knjkmk.Kmk_mei).ToArray
                        If knjkmks.Length <> 0 Then
                            data.KsktKmkMei = knjkmks(0)
                        Else
                            data.KsktKmkMei = ""
                        End If
                        hjKmkCd = ConverNullToEmpty(_tkyjrList(i).Kskt_hj_kmk_cd)
                        data.KsktHjKmkCd = hjKmkCd

                        If _tkyjrList(i).Kskt_hj_kmk_cd Is Nothing OrElse String.Equals(Trim(_tkyjrList(i).Kskt_hj_kmk_cd), "") Then
                            data.KsktHjKmkMei = ""
                        Else
                            Dim hjkmks() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_sub_cd <> "   " AndAlso knjkmk.Hj_kmk_cd = hjKmkCd AndAlso knjkmk.Kmk_cd = kmkCd Select knjkmk.Kmk_mei).ToArray
                            If hjkmks.Length <> 0 Then
                                data.KsktHjKmkMei = hjkmks(0)
                            Else
                                data.KsktHjKmkMei = ""
                            End If
                        End If
                    Else
                        data.KsktKmkCd = ""
                        data.KsktKmkMei = ""
                        data.KsktHjKmkCd = ""
                        data.KsktHjKmkMei = ""
                    End If
                    meisaiList.Add(data)

                Next

                printCls.MeisaiData = meisaiList

                'ヘッダーデータの設定
                Dim hDataDic As Collections.Specialized.StringDictionary = New Collections.Specialized.StringDictionary
                If dateFlg = True Then
                    hDataDic.Add("TxtPrintDate", dateString)
                Else
                    hDataDic.Add("TxtPrintDate", String.Empty)
                End If

                If jgysNameFlg = True Then
                    hDataDic.Add("TxtJgynusiMei", _khnJhTbl.Jgynusi_mei)
                Else
                    hDataDic.Add("TxtJgynusiMei", "")
                End If

                hDataDic.Add("TxtJgyshoMei", _khnJhTbl.Jgysho_mei)

                If kainNoFlg = True Then
                    hDataDic.Add("TxtKainNo", _khnJhTbl.Kain_no)
                Else
                    hDataDic.Add("TxtKainNo", String.Empty)
                End If
                printCls.HeaderData = hDataDic

                printCls.Printer = printerSettings
                ' Range choice "1" passes 0 for both StartPage and EndPage. Any other choice
                ' passes the page numbers read from the session.
                If String.Equals(hani, "1") Then
                    printCls.StartPage = 0
                    printCls.EndPage = 0
                Else
                    printCls.StartPage = pageStart
                    printCls.EndPage = pageEnd
                End If
                '印刷ボタンが押された場合は印刷処理、プレビューボタンが押された場合はプレビュー処理
                If String.Equals(closeKbn, "4") Then
                    printCls.Print()
                Else
                    printCls.Preview()
                End If
            End If

            ' Clearing every key exchanged with FF01Form means the next F1 click starts from an
            ' empty session state. This runs after both the print path and the no-print path.
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_Printer")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")

        Catch ex As Exception
            ' Any failure is logged with ZZM499E and shown through BRAExceptionHandler, so the
            ' click handler never lets an exception escape.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F2ボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim current As Cell = Nothing
        Dim editingControl As Control = Nothing
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Both the current cell's style and the live editing control are toggled. The style
            ' governs the next edit, and the control governs the text being typed now.
            current = TblTkyJryList.CurrentCell
            editingControl = TblTkyJryList.EditingControl
            ' For a text cell whose IME is not Disable, the mode flips: Hiragana becomes Off, and
            ' any other mode becomes Hiragana. A Disable cell is left alone.
            If current IsNot Nothing AndAlso TypeOf current Is GrapeCity.Win.MultiRow.TextBoxCell Then
                If Not current.Style.ImeMode = ImeMode.Disable Then
                    If current.Style.ImeMode <> ImeMode.Hiragana Then
                        current.Style.ImeMode = ImeMode.Hiragana
                    Else
                        current.Style.ImeMode = ImeMode.Off
                    End If
                End If
            End If

            ' The live text editor gets the same flip, so the change takes effect without leaving
            ' the cell.
            If editingControl IsNot Nothing AndAlso TypeOf editingControl Is GrapeCity.Win.MultiRow.TextBoxEditingControl Then
                If Not editingControl.ImeMode = ImeMode.Disable Then
                    If editingControl.ImeMode <> ImeMode.Hiragana Then
                        editingControl.ImeMode = ImeMode.Hiragana
                    Else
                        editingControl.ImeMode = ImeMode.Off
                    End If
                End If
            End If


            ' The two code combos toggle between KatakanaHalf and Off; any other combo toggles
            ' between Hiragana and Off. Disable is never changed.
            If current IsNot Nothing AndAlso TypeOf current Is GrapeCity.Win.MultiRow.ComboBoxCell Then
                If current.Name = "CmcKrktKmkCd" OrElse current.Name = "CmcKsktKmkCd" Then
                    If Not current.Style.ImeMode = ImeMode.Disable Then
                        If current.Style.ImeMode <> ImeMode.KatakanaHalf Then
                            current.Style.ImeMode = ImeMode.KatakanaHalf
                        Else
                            current.Style.ImeMode = ImeMode.Off
                        End If
                    End If
                Else
                    If Not current.Style.ImeMode = ImeMode.Disable Then
                        If current.Style.ImeMode <> ImeMode.Hiragana Then
                            current.Style.ImeMode = ImeMode.Hiragana
                        Else
                            current.Style.ImeMode = ImeMode.Off
                        End If
                    End If
                End If
            End If

            ' The same name-based rule is applied to an open combo editor. The cell name is read
            ' from the current cell captured above.
            If editingControl IsNot Nothing AndAlso TypeOf editingControl Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then
                If current.Name = "CmcKrktKmkCd" OrElse current.Name = "CmcKsktKmkCd" Then
                    If Not editingControl.ImeMode = ImeMode.Disable Then
                        If editingControl.ImeMode <> ImeMode.KatakanaHalf Then
                            editingControl.ImeMode = ImeMode.KatakanaHalf
                        Else
                            editingControl.ImeMode = ImeMode.Off
                        End If
                    End If
                Else
                    If Not editingControl.ImeMode = ImeMode.Disable Then
                        If editingControl.ImeMode <> ImeMode.Hiragana Then
                            editingControl.ImeMode = ImeMode.Hiragana
                        Else
                            editingControl.ImeMode = ImeMode.Off
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F7ボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF7.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Session keys passed to FG02Form: this screen's id, button kind 3, the full master
            ' list and a start value of 1. The numeric values are passed through as they stand.
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "IL01")
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkTbl)
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)

            ' Using disposes the modal picker as soon as it closes. Its result is then read from
            ' the session, not from the form.
            Using fg02 As New FG02Form
                fg02.ShowDialog()
            End Using

            Dim selectedKmkList As List(Of T002_knjkmk) = DirectCast(Nichijou.Common.BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))
            Dim current As GrapeCity.Win.MultiRow.Row = TblTkyJryList.CurrentRow
            ' With nothing picked, focus returns to the grid and the row stays as it was.
            If selectedKmkList Is Nothing OrElse selectedKmkList.Count = 0 Then
                TblTkyJryList.Focus()
            Else
                ' Only the first selected master entry is used, even if FG02Form returns more than
                ' one.
                Dim selectedKmk As T002_knjkmk = selectedKmkList(0)
                ' Set True here. TblTkyJryList_CellEditedFormattedValueChanged resets it to False
                ' as soon as it runs.
                _keyWordSeted = True
                ' Ending the edit first stops the open editor from writing its pending text over
                ' the values assigned below.
                TblTkyJryList.EndEdit()
                ' The Krkt cells are filled when focus is on the Krkt code combo or the Krkt
                ' sub-code cell. The Kskt cells are filled when focus is on their Kskt
                ' counterparts. Any other cell gets no values.
                If String.Equals(TblTkyJryList.CurrentCell.Name, "CmcKrktKmkCd") OrElse String.Equals(TblTkyJryList.CurrentCell.Name, "TbcKrktHjKmkCd") Then
                    ' A pick whose Hj_kmk_cd is three spaces is a main entry: its code and Kmk_mei
                    ' fill the row, and the sub-code cell is cleared and locked. Otherwise it is a
                    ' sub-code entry: the code's own Kmk_mei is looked up from the three-space
                    ' row, and the sub-code cell becomes editable.
                    If String.Equals(selectedKmkList(0).Hj_kmk_cd, "   ") Then
                        TblTkyJryList.CurrentRow.Cells("CmcKrktKmkCd").Value = selectedKmk.Kmk_cd
                        TblTkyJryList.CurrentRow.Cells("LbcKrktKmkMei").Value = selectedKmk.Kmk_mei
                        TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = ""
                        TblTkyJryList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = ""
                        TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = True
                    Else
                        TblTkyJryList.CurrentRow.Cells("CmcKrktKmkCd").Value = selectedKmk.Kmk_cd
                        ' Takes element 0 without a length check, so the master list must hold a
                        ' three-space entry for every code that has sub-codes.
                        Dim kmkNames() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd = selectedKmk.Kmk_cd AndAlso knjkmk.Hj_kmk_cd = "   " Select knjkmk.Kmk_mei).ToArray
                        TblTkyJryList.CurrentRow.Cells("LbcKrktKmkMei").Value = kmkNames(0)
                        TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = selectedKmk.Hj_kmk_cd
                        TblTkyJryList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = selectedKmk.Kmk_mei
                        TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = False
                    End If
                    ' Tab moves focus on from the filled cell through the grid's Tab binding,
                    ' which is IL01CustomNext.
                    SendKeys.Send("{TAB}")
                ElseIf String.Equals(TblTkyJryList.CurrentCell.Name, "CmcKsktKmkCd") OrElse String.Equals(TblTkyJryList.CurrentCell.Name, "TbcKsktHjKmkCd") Then
                    If String.Equals(selectedKmkList(0).Hj_kmk_cd, "   ") Then
                        TblTkyJryList.CurrentRow.Cells("CmcKsktKmkCd").Value = selectedKmk.Kmk_cd
                        TblTkyJryList.CurrentRow.Cells("LbcKsktKmkMei").Value = selectedKmk.Kmk_mei
                        TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = ""
                        TblTkyJryList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = ""
                        TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = True
                    Else
                        TblTkyJryList.CurrentRow.Cells("CmcKsktKmkCd").Value = selectedKmk.Kmk_cd
                        Dim kmkNames() As String = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd = selectedKmk.Kmk_cd AndAlso knjkmk.Hj_kmk_cd = "   " Select knjkmk.Kmk_mei).ToArray
                        TblTkyJryList.CurrentRow.Cells("LbcKsktKmkMei").Value = kmkNames(0)
                        TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = selectedKmk.Hj_kmk_cd
                        TblTkyJryList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = selectedKmk.Kmk_mei
                        TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = False
                    End If
                    SendKeys.Send("{TAB}")
                End If
                ' The row is marked changed whichever cell had focus. Enter-button state is
                ' recomputed by the other handlers.
                Dim tag As MultiRowTagInfoTkyjr = CType(TblTkyJryList.CurrentRow.Tag, MultiRowTagInfoTkyjr)
                tag.IsChanged = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F10ボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF10.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Declaring index 5 gives six flags. Indices 0 to 4 are set here. Index 2 follows
        ' _canPaste and index 4 follows the row-count limit.
        Dim listEnabled(5) As Boolean
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            BtnF10.Focus()

            ' An empty grid disables entries 0 to 3. A non-empty grid enables them.
            If TblTkyJryList.RowCount = 0 Then
                listEnabled(0) = False
                listEnabled(1) = False
                listEnabled(2) = False
                listEnabled(3) = False
                listEnabled(4) = True
            Else
                listEnabled(0) = True
                listEnabled(1) = True
                listEnabled(2) = True
                listEnabled(3) = True
                listEnabled(4) = True
            End If
            ' Entry 4 is disabled from 999 rows upward. For example, 998 rows leave it enabled and
            ' 999 disable it.
            If TblTkyJryList.RowCount >= 999 Then
                listEnabled(4) = False
            Else
                listEnabled(4) = True
            End If
            ' The paste entry is enabled only after a row copy has filled the clipboard lists in
            ' RowEdit_EditRow.
            listEnabled(2) = _canPaste
            RowEdit.RowEditEnabledList = listEnabled
            ' The form's context menu is rebuilt from the same option and flag lists, so the
            ' right-click menu and the RowEdit panel stay consistent.
            MyBase.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)
            RowEdit.Visible = True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Enterボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")


            ' For the Tky_mei cell, the typed text is captured before focus leaves and is then
            ' assigned back as the cell Value. The change handler is detached meanwhile, so this
            ' write does not rerun the change logic.
            If TblTkyJryList.CurrentCell.Name = "TbcTkyMei" Then
                RemoveHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
                Dim value As Object = TblTkyJryList.CurrentCell.EditedFormattedValue
                'ボタンにフォーカスを移して編集中のデータを確定する	
                BtnEnter.Focus()
                TblTkyJryList.CurrentCell.Value = value
                ' RemoveHandler on a handler that is not attached does nothing. Removing once more
                ' before adding guarantees exactly one subscription.
                RemoveHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
                AddHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
            Else
                'ボタンにフォーカスを移して編集中のデータを確定する	
                BtnEnter.Focus()

            End If
            ' On failure the validator has already shown its message and moved focus. _hasError
            ' tells a calling F1 or Esc handler to stop.
            Dim result As Boolean = CheckOnClickBtnEnter()

            If Not result Then
                ''エラーがある場合、追加処理を行わない
                _hasError = True
                Exit Sub
            End If


            '列のデーター取得
            Dim tkyjrList As List(Of T004_tkyjr) = GetIL01FormInfo()
            '新しく作った行だったら、追加処理を行わない
            Dim newRowData As New List(Of T004_tkyjr)
            Dim index As Integer
            ' A trailing row with empty Tky_mei and both codes blank after trimming is left out.
            ' For example, five rows whose last row is blank save as four.
            If String.Equals(tkyjrList(tkyjrList.Count - 1).Tky_mei, "") AndAlso
                String.Equals(Trim(tkyjrList(tkyjrList.Count - 1).Krkt_kmk_cd), "") AndAlso
                String.Equals(Trim(tkyjrList(tkyjrList.Count - 1).Kskt_kmk_cd), "") Then
                For index = 0 To tkyjrList.Count - 2
                    newRowData.Add(tkyjrList(index))
                Next
            Else
                newRowData = tkyjrList
            End If

            ' Hidden rows are appended only when at least one visible row is kept. When every
            ' visible row is blank, none are appended.
            If newRowData.Count > 0 Then
                Dim index2 As Integer
                '表示されている摘要データの中、一番大きい行Noを取得
                index2 = 0
                ' Numbering for hidden rows starts one above the highest visible Knr_no.
                index2 = (From row As T004_tkyjr In newRowData Select row.Knr_no).Max + 1

                Dim count As Integer
                Dim knrNo As Integer

                ' Consecutive hidden rows that share a Knr_no share a new number. Each change of
                ' Knr_no takes the next number. For example, with a visible maximum of 4, hidden
                ' Knr_no 2, 2, 7 become 5, 5, 6.
                For count = 0 To _hiddenTkyjrList.Count - 1
                    Dim hiddenRowData As T004_tkyjr = _hiddenTkyjrList(count)
                    If count = 0 Then
                        knrNo = hiddenRowData.Knr_no
                        hiddenRowData.Knr_no = index2
                    Else
                        If knrNo = hiddenRowData.Knr_no Then
                            hiddenRowData.Knr_no = index2
                        Else
                            knrNo = hiddenRowData.Knr_no
                            index2 = index2 + 1
                            hiddenRowData.Knr_no = index2
                        End If
                    End If
                    newRowData.Add(hiddenRowData)
                Next
            End If

            '登録処理
            Dim il01FLayer As New IL01FLayer
            ' The combined list of visible and hidden rows is passed to InsertIL01FormData in one
            ' call.
            il01FLayer.InsertIL01FormData(newRowData)

            ' The current row index is stored before the grid is rebuilt, so the reload can use
            ' it.
            _selectRowNo = TblTkyJryList.CurrentRow.Index
            '再表示
            IL01Form_Load(Nothing, Nothing)
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' Escボタン処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim cb As ComboBoxEditingControl
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '入力行のコンボボックスDropDown状態の場合
            If Me.getCurrentMultiRow().EditingControl IsNot Nothing Then
                cb = TryCast(Me.getCurrentMultiRow().EditingControl, ComboBoxEditingControl)
                If cb IsNot Nothing Then
                    If cb.DroppedDown Then
                        ' The change handler is detached while the dropdown closes, so closing it
                        ' does not resolve whatever item was highlighted.
                        RemoveHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
                        cb.DroppedDown = False
                        RemoveHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
                        AddHandler TblTkyJryList.CellEditedFormattedValueChanged, AddressOf TblTkyJryList_CellEditedFormattedValueChanged
                        If "CmcKrktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) Then
                            TblTkyJryList.EndEdit()
                            ' Code, Kmk_mei, sub-code, sub-code ReadOnly and sub-code Kmk_mei are
                            ' all put back from the _moto fields. Editing then restarts on the
                            ' same code combo.
                            TblTkyJryList.CurrentRow.Cells("CmcKrktKmkCd").Value = _motoKmkCd
                            TblTkyJryList.CurrentRow.Cells("LbcKrktKmkMei").Value = _motoKmkName
                            TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = _motoHjKmkCd
                            TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                            TblTkyJryList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = _motoHjKmkName
                            TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "CmcKrktKmkCd")
                            TblTkyJryList.BeginEdit(True)
                        ElseIf "CmcKsktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) Then
                            TblTkyJryList.EndEdit()
                            TblTkyJryList.CurrentRow.Cells("CmcKsktKmkCd").Value = _motoKmkCd
                            TblTkyJryList.CurrentRow.Cells("LbcKsktKmkMei").Value = _motoKmkName
                            TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = _motoHjKmkCd
                            TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = _motoHjKmkCdKasei
                            TblTkyJryList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = _motoHjKmkName
                            TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "CmcKsktKmkCd")
                            TblTkyJryList.BeginEdit(True)
                        End If
                        ' The pending-change flag and the Enter button return to their state at
                        ' the moment the dropdown opened.
                        _kousinFlg = _motoKoshinFlg
                        If _kousinFlg Then
                            BtnEnter.Enabled = True
                        Else
                            BtnEnter.Enabled = False
                        End If
                        Return
                    End If
                End If
            End If
            'ボタンにフォーカスを移して編集中のデータを確定する	
            BtnEsc.Focus()
            ' From here Esc behaves like F1: unsaved changes prompt for save or cancel before the
            ' form closes.
            _hasError = False

            '変更されているデータが存在する場合、確認メッセージを表示する
            If _kousinFlg Then
                Dim ret As DialogResult = BRAMsgBox.Show(Me, "AZM037I")
                If ret = DialogResult.Yes Then
                    BtnEnter_Click(Nothing, Nothing)
                    If _hasError Then
                        Exit Sub
                    End If
                ElseIf ret = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 行の編集
    ''' </summary>
    ''' <param name="editRowOption">行のオペレション</param>
    Private Sub RowEdit_EditRow(ByVal editRowOption As String) Handles RowEdit.EditRow
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim listEnabled(5) As Boolean
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' While _isLoad is True, the RowsAdding and RowsAdded handlers return immediately.
            ' Rows created by these operations are therefore set up here, not by those handlers.
            ' Finally clears the flag on every path.
            _isLoad = True

            If editRowOption = "行削除" Then
                If BRAMsgBox.Show(Nothing, "ZZM001W") = DialogResult.Yes Then
                    TblTkyJryList.EndEdit()
                    Dim currentRowIndex As Integer = TblTkyJryList.CurrentRow.Index
                    ''削除された行が新しい作ったデータだったら、更新しないが、
                    If CType(TblTkyJryList.CurrentRow.Tag, MultiRowTagInfoTkyjr).IsNewLine Then
                        For rowIndex As Integer = 0 To TblTkyJryList.RowCount - 1
                            If Not rowIndex = currentRowIndex Then
                                If CType(TblTkyJryList.Rows(rowIndex).Tag, MultiRowTagInfoTkyjr).IsChanged OrElse _isKsonRowDeleted Then
                                    BtnEnter.Enabled = True
                                    _kousinFlg = True
                                    Exit For
                                End If
                            End If
                            BtnEnter.Enabled = False
                            _kousinFlg = False
                        Next
                    Else
                        '表示されている摘要データをデータベースから取得したデータで、更新が必要
                        BtnEnter.Enabled = True
                        _kousinFlg = True
                        _isKsonRowDeleted = True

                    End If
                    ' The grid's delete action runs only when it reports that it can run on the
                    ' current selection.
                    If EditingActions.DeleteSelectedRows.CanExecute(TblTkyJryList) Then
                        EditingActions.DeleteSelectedRows.Execute(TblTkyJryList)
                    End If
                Else
                    _isLoad = False
                    Exit Sub
                End If
            Else
                ' Options other than delete are carried out by BRACommonPlayer.EditMultiRow. The
                ' handling below then fixes up row numbers, tags and clipboard state for them.
                BRACommonPlayer.EditMultiRow(TblTkyJryList, editRowOption)
            End If

            ' The grid is never left empty. When the last row goes, a single blank row with a
            ' new-row tag is created.
            If TblTkyJryList.Rows.Count = 0 Then
                TblTkyJryList.RowCount = 1
                Dim row As GrapeCity.Win.MultiRow.Row = TblTkyJryList.Rows(0)
                AddNewLine(row)
            End If

            '行Noの更新
            Dim i As Integer = 1
            ' After insert or delete, LbcNo is rewritten as 1..n. For example, deleting row 2 of 4
            ' leaves 1, 2, 3.
            If editRowOption = "行挿入" OrElse editRowOption = "行削除" Then
                For j As Integer = 0 To TblTkyJryList.Rows.Count - 1
                    Dim row As GrapeCity.Win.MultiRow.Row = TblTkyJryList.Rows(j)
                    i = j + 1
                    row.Cells("LbcNo").Value = i
                Next
            End If

            ' The inserted row sits just above the current row, which is why index minus one gets
            ' the new-row setup. It is tagged changed so a save includes it.
            If editRowOption = "行挿入" Then
                ''行選択中の場合、選択した行の一行前に行挿入されるので、一行後ろの行にRowTagを行い
                Dim insertedRow As GrapeCity.Win.MultiRow.Row = TblTkyJryList.Rows(TblTkyJryList.CurrentRow.Index - 1)
                AddNewLine(insertedRow)
                CType(insertedRow.Tag, MultiRowTagInfoTkyjr).IsChanged = True
            End If

            ' Every option except copy marks the form dirty here. The loop at the end recomputes
            ' the real state.
            If editRowOption <> "行コピー" Then
                _kousinFlg = True
                BtnEnter.Enabled = True
            End If

            ' Copy enables the paste entry and snapshots each cell's Value and ReadOnly from the
            ' first selected row, by cell index.
            If editRowOption = "行コピー" Then
                listEnabled = RowEdit.RowEditEnabledList
                listEnabled(2) = True
                RowEdit.RowEditEnabledList = listEnabled
                MyBase.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)
                _canPaste = True

                _copyRowClipboard = New List(Of Object)
                _copyRowReadOnly = New List(Of Boolean)
                For i = 0 To DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells.Count - 1
                    _copyRowClipboard.Add(TblTkyJryList.SelectedRows(0).Cells(i).Value)
                    _copyRowReadOnly.Add(TblTkyJryList.SelectedRows(0).Cells(i).ReadOnly)
                Next

            End If

            ' Paste writes the snapshot back by cell index, skipping LbcNo so the target keeps its
            ' number. Rows must share the same cell layout for the indexes to line up.
            If editRowOption = "行貼り付け" Then
                For i = 0 To DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells.Count - 1
                    If TblTkyJryList.SelectedRows(0).Cells(i).Name = "LbcNo" Then
                        Continue For
                    End If
                    TblTkyJryList.SelectedRows(0).Cells(i).Value = _copyRowClipboard(i)
                    TblTkyJryList.SelectedRows(0).Cells(i).ReadOnly = _copyRowReadOnly(i)
                Next
                CType(TblTkyJryList.SelectedRows(0).Tag, MultiRowTagInfoTkyjr).IsChanged = True
                ' After a paste, focus goes to the Kskt sub-code cell when it is editable,
                ' otherwise to the Kskt code combo.
                If TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = True Then
                    TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "CmcKsktKmkCd")
                Else
                    TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "TbcKsktHjKmkCd")
                End If
            End If

            ' Clear blanks every cell except LbcNo and locks both sub-code cells. Clearing the
            ' last row resets IsChanged, while clearing any other row sets it.
            If editRowOption = "行クリア" Then
                For i = 0 To DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells.Count - 1
                    If TblTkyJryList.SelectedRows(0).Cells(i).Name = "LbcNo" Then
                        Continue For
                    End If
                    TblTkyJryList.SelectedRows(0).Cells(i).Value = ""
                    TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly = True
                    TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly = True
                Next
                If TblTkyJryList.Rows.Count - 1 = DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Index Then
                    'Rowtag更新
                    CType(TblTkyJryList.SelectedRows(0).Tag, MultiRowTagInfoTkyjr).IsChanged = False
                Else
                    CType(TblTkyJryList.SelectedRows(0).Tag, MultiRowTagInfoTkyjr).IsChanged = True
                End If

            End If

            ' A trailing new row whose codes and Tky_mei are all blank is not counted as a change,
            ' even if it was tagged changed earlier.
            If "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Cells("CmcKsktKmkCd").EditedFormattedValue)) AndAlso
                "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Cells("CmcKrktKmkCd").EditedFormattedValue)) AndAlso
                "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Cells("TbcTkyMei").EditedFormattedValue)) AndAlso
                CType(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Tag, MultiRowTagInfoTkyjr).IsChanged Then
                If CType(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Tag, MultiRowTagInfoTkyjr).IsNewLine Then
                    CType(TblTkyJryList.Rows(TblTkyJryList.RowCount - 1).Tag, MultiRowTagInfoTkyjr).IsChanged = False
                End If
            End If

            ' Final recompute: the Enter button and _kousinFlg turn True at the first changed row,
            ' or whenever _isKsonRowDeleted is set. Otherwise they end up False.
            For index As Integer = 0 To TblTkyJryList.RowCount - 1
                If CType(TblTkyJryList.Rows(index).Tag, MultiRowTagInfoTkyjr).IsChanged OrElse _isKsonRowDeleted Then
                    BtnEnter.Enabled = True
                    _kousinFlg = True
                    Exit For
                End If
                BtnEnter.Enabled = False
                _kousinFlg = False
            Next

            _isLoad = False

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _isLoad = False
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 科目コードは、存在しているかをチェックし、その科目マスタの補助科目一覧を表示する
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="hjkmkCd">補助科目コード</param>
    ''' <param name="foucsCellName">フォーカスをセットするセルの名前</param>
    ''' <param name="i">入力行index</param>
    Private Function CheckKmkCdExist(ByVal kmkCd As String, ByVal hjkmkCd As String, ByVal foucsCellName As String, ByVal i As Integer) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            Dim knjkmk As List(Of T002_knjkmk)
            ' An empty sub-code must match the code's own three-space master row. A non-empty one
            ' must match the exact code and sub-code pair. For example, "111" with "" needs the
            ' master row ("111", "   ").
            If "".Equals(hjkmkCd) Then
                knjkmk = (From knj As T002_knjkmk In _knjkmkTbl Where knj.Kmk_cd = kmkCd AndAlso knj.Hj_kmk_cd = "   ").ToList
            Else
                knjkmk = (From knj As T002_knjkmk In _knjkmkTbl Where knj.Kmk_cd = kmkCd AndAlso knj.Hj_kmk_cd = hjkmkCd).ToList
            End If

            ' Shows AZM029E with the checked row's 1-based number, moves to foucsCellName and
            ' returns False. The caller shows no further message.
            If knjkmk.Count = 0 Then
                BRAMsgBox.Show(Me, "AZM029E", "該当科目コード", (i + 1).ToString())
                ' カレントセルに設定	
                TblTkyJryList.CurrentCellPosition = New CellPosition(i, foucsCellName)
                TblTkyJryList.BeginEdit(False)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>
    ''' 入力行チェック
    ''' </summary>
    ''' <param name="tkyjr">入力行摘要情報</param>
    ''' <param name="i">入力行index</param>
    Private Function CheckOneLine(ByVal tkyjr As T004_tkyjr, ByVal i As Integer) As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ll As String = ""
        Dim kmkCd As String = ""
        Dim hjKmkCd As String = ""
        Dim chr As String = ""
        Dim nm As String = ""

        Dim nCPLay As New NichijouCommonPLayer

        Dim ishanndann As Boolean = False
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            '摘要名称必須チェック
            If String.Equals(Trim(tkyjr.Tky_mei), "") Then
                BRAMsgBox.Show(Me, "AZM000E", "摘要")
                TblTkyJryList.CurrentCellPosition = New CellPosition(i, 1)
                Return False
            End If

            ' 文字「$」のチェック	
            ishanndann = NXStringUtil.Contain(tkyjr.Tky_mei, &H20000)
            If NXStringUtil.Contain(tkyjr.Tky_mei, &H20000) Then

                BRAMsgBox.Show(Me, "AZM023E", (i + 1).ToString())
                TblTkyJryList.CurrentCellPosition = New CellPosition(i, "TbcTkyMei")
                TblTkyJryList.BeginEdit(False)
                Return False
            End If

            '借方科目の入力チェック	
            If Not "".Equals(tkyjr.Krkt_kmk_cd) Then
                ' 補助科目コードのチェック	
                ishanndann = nCPLay.CheckOnHKCd(Me, tkyjr.Krkt_kmk_cd, tkyjr.Krkt_hj_kmk_cd, "借方補助科目コード", (i + 1).ToString())
                '存在しない場合、一覧を表示する
                If Not ishanndann Then
                    TblTkyJryList.CurrentCellPosition = New CellPosition(i, "TbcKrktHjKmkCd")
                    TblTkyJryList.BeginEdit(False)
                    Return False
                Else
                    If Not CheckKmkCdExist(tkyjr.Krkt_kmk_cd, tkyjr.Krkt_hj_kmk_cd, "CmcKrktKmkCd", i) Then
                        Return False
                    End If
                End If

            End If
            '貸⽅科⽬の⼊⼒チェック
            If Not "".Equals(tkyjr.Kskt_kmk_cd) Then
                ishanndann = nCPLay.CheckOnHKCd(Me, tkyjr.Kskt_kmk_cd, tkyjr.Kskt_hj_kmk_cd, "貸方補助科目コード", (i + 1).ToString())
                If Not ishanndann Then
                    TblTkyJryList.CurrentCellPosition = New CellPosition(i, "TbcKsktHjKmkCd")
                    TblTkyJryList.BeginEdit(False)
                    Return False
                Else
                    ' Before the existence check, a non-empty Kskt sub-code is left-padded with
                    ' zeros to three characters on the passed row object, so "5" is looked up as
                    ' "005".
                    If Not tkyjr.Kskt_hj_kmk_cd.Equals("") Then
                        tkyjr.Kskt_hj_kmk_cd = tkyjr.Kskt_hj_kmk_cd.PadLeft(3, "0"c)
                    End If
                    If Not CheckKmkCdExist(tkyjr.Kskt_kmk_cd, tkyjr.Kskt_hj_kmk_cd, "CmcKsktKmkCd", i) Then
                        Return False
                    End If
                End If
            End If

            ' A row that passes is no longer tagged changed. CheckOnClickBtnEnter will not check
            ' it again until it is edited.
            If CType(TblTkyJryList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged Then
                CType(TblTkyJryList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged = False
            End If

            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    '''Enterボタンを⼊⼒チェック、キーが重複チェック
    ''' </summary>
    Private Function CheckOnClickBtnEnter() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim ll As String = ""
        Dim kmkCd As String = ""
        Dim hjKmkCd As String = ""
        Dim chr As String = ""
        Dim nm As String = ""
        Dim nCPLay As New NichijouCommonPLayer

        Dim ishanndann As Boolean = False

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim tkyjr As List(Of T004_tkyjr) = GetIL01FormInfo()
            For i As Integer = 0 To tkyjr.Count - 1
                '新しい行を追加していない且つ摘要、借方科目、貸方科目全て空白の場合続けること
                If i = tkyjr.Count - 1 AndAlso
                    String.Equals(Trim(tkyjr(i).Tky_mei), "") AndAlso
                    String.Equals(Trim(tkyjr(i).Krkt_kmk_cd), "") AndAlso
                    String.Equals(Trim(tkyjr(i).Kskt_kmk_cd), "") Then
                    Exit For
                End If
                ' Only changed rows are validated, and the first failure ends the check. That row
                ' keeps its IsChanged tag because CheckOneLine clears it only on success.
                If CType(TblTkyJryList.Rows(i).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged Then
                    ishanndann = CheckOneLine(tkyjr(i), i)
                    If Not ishanndann Then
                        Return ishanndann
                    End If
                End If
            Next

            '登録するデータ中、重複データがあるかチェック
            Dim removedIndex As New List(Of Integer)
            For i As Integer = 0 To tkyjr.Count - 1
                If Not removedIndex.Contains(i) Then
                    ll = tkyjr(i).Tky_mei
                    kmkCd = tkyjr(i).Krkt_kmk_cd
                    hjKmkCd = tkyjr(i).Krkt_hj_kmk_cd
                    nm = tkyjr(i).Kskt_kmk_cd
                    chr = tkyjr(i).Kskt_hj_kmk_cd
                    For j As Integer = i + 1 To tkyjr.Count - 1
                        If String.Equals(tkyjr(i).Tky_mei, tkyjr(j).Tky_mei) AndAlso
                        String.Equals(tkyjr(i).Krkt_kmk_cd, tkyjr(j).Krkt_kmk_cd) AndAlso
                        String.Equals(tkyjr(i).Krkt_hj_kmk_cd, tkyjr(j).Krkt_hj_kmk_cd) AndAlso
                        String.Equals(tkyjr(i).Kskt_kmk_cd, tkyjr(j).Kskt_kmk_cd) AndAlso
                        String.Equals(tkyjr(i).Kskt_hj_kmk_cd, tkyjr(j).Kskt_hj_kmk_cd) Then
                            removedIndex.Add(j)
                            ' キーワードが重複の場合	
                            BRAMsgBox.Show(Me, "ILM000W", CStr(j + 1))
                        End If
                    Next
                End If

            Next
            ' Duplicate warnings do not block the save. Only a CheckOneLine failure returns False.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function


    ''' <summary>
    ''' 現在画面の情報を取得
    ''' </summary>
    ''' <returns>画面情報と同じListオブジェクト</returns>
    Private Function GetIL01FormInfo() As List(Of T004_tkyjr)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim tkyjr As T004_tkyjr
        Dim list As New List(Of T004_tkyjr)
        Dim RowCount As Integer
        Dim Row As GrapeCity.Win.MultiRow.Row

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '一覧の内容をListに取得
            RowCount = TblTkyJryList.RowCount
            ' Knr_no comes from the LbcNo cell. Both code columns use FormattedValue, the text
            ' shown in the combo. The remaining text columns use Value.
            For i As Integer = 0 To RowCount - 1
                tkyjr = New T004_tkyjr
                Row = TblTkyJryList.Rows(i)
                tkyjr.Knr_no = CType(Row.Cells("LbcNo").Value, Integer)
                tkyjr.Tky_mei = ConverNullToEmpty(CType(Row.Cells("TbcTkyMei").Value, String))
                tkyjr.Krkt_kmk_cd = ConverNullToEmpty(CType(Row.Cells("CmcKrktKmkCd").FormattedValue, String))
                tkyjr.Krkt_hj_kmk_cd = ConverNullToEmpty(CType(Row.Cells("TbcKrktHjKmkCd").Value, String))
                tkyjr.Kskt_kmk_cd = ConverNullToEmpty(CType(Row.Cells("CmcKsktKmkCd").FormattedValue, String))
                tkyjr.Kskt_hj_kmk_cd = ConverNullToEmpty(CType(Row.Cells("TbcKsktHjKmkCd").Value, String))

                list.Add(tkyjr)
            Next

            ' This shared list is what the F1 print path reads, so each call here also refreshes
            ' the print source.
            _tkyjrList = list
            Return list
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 元セルから他セルにフォーカスを移す
    ''' CellLeaveイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元(入力セル)</param>
    ''' <param name="e">イベントのパラメータ</param>
    Private Sub TblTkyJryList_CellLeave(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblTkyJryList.CellLeave

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' With no selected row, leaving a cell does nothing.
            If TblTkyJryList.SelectedRows.Count < 1 Then
                Return
            End If

            ' The edit is committed first, so EditedFormattedValue below reflects the final text.
            TblTkyJryList.EndEdit()

            If e.CellName = "CmcKrktKmkCd" Then
                Dim cmbKrkt As ComboBoxCell = TryCast(DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd"), ComboBoxCell)
                If cmbKrkt.EditedFormattedValue IsNot Nothing Then
                    Dim index As Integer = -1
                    ' When the combo text exactly matches an item's DisplayMember, the cell value
                    ' is replaced by that entry's KjkmkCd. Text that matches no item is left as
                    ' typed.
                    index = cmbKrkt.Items.IndexOf(cmbKrkt.EditedFormattedValue)
                    If index <> -1 Then
                        Dim KmkMst As KnjkmkMst = _knjkmkMstList(index)
                        DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").Value = KmkMst.KjkmkCd
                    End If
                    Exit Sub
                End If
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                Dim cmbKskt As ComboBoxCell = TryCast(DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd"), ComboBoxCell)
                If cmbKskt.EditedFormattedValue IsNot Nothing Then
                    Dim index As Integer = -1
                    index = cmbKskt.Items.IndexOf(cmbKskt.EditedFormattedValue)
                    If index <> -1 Then
                        Dim KmkMst As KnjkmkMst = _knjkmkMstList(index)
                        DirectCast(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").Value = KmkMst.KjkmkCd
                    End If
                    Exit Sub
                End If
            ElseIf e.CellName = "TbcKrktHjKmkCd" Then
                ' The Krkt sub-code is cleared first and rewritten only when the master list has
                ' the code with the zero-padded sub-code. For example, "7" becomes "007" together
                ' with its Kmk_mei; an unknown sub-code leaves the cell empty.
                Dim hjkmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").EditedFormattedValue))
                TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = ""
                If Not String.IsNullOrEmpty(hjkmkCd) Then
                    hjkmkCd = hjkmkCd.PadLeft(3, "0"c)

                    Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("CmcKrktKmkCd").Value))
                    Dim knjkmk As List(Of T002_knjkmk) = (From knjk As T002_knjkmk In _knjkmkTbl Where knjk.Kmk_cd = kmkCd AndAlso knjk.Hj_kmk_cd = hjkmkCd).ToList
                    If knjkmk.Count > 0 Then
                        TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value = hjkmkCd
                        TblTkyJryList.CurrentRow.Cells("LbcKrktHjKmkMei").Value = knjkmk(0).Kmk_mei
                    End If
                    Exit Sub
                End If
            ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                ' The Kskt sub-code follows the same clear, pad and re-check sequence against the
                ' Kskt code.
                Dim hjkmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").EditedFormattedValue))
                TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = ""
                If Not String.IsNullOrEmpty(hjkmkCd) Then
                    hjkmkCd = hjkmkCd.PadLeft(3, "0"c)

                    Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("CmcKsktKmkCd").Value))
                    Dim knjkmk As List(Of T002_knjkmk) = (From knjk As T002_knjkmk In _knjkmkTbl Where knjk.Kmk_cd = kmkCd AndAlso knjk.Hj_kmk_cd = hjkmkCd).ToList
                    If knjkmk.Count > 0 Then
                        TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value = hjkmkCd
                        TblTkyJryList.CurrentRow.Cells("LbcKsktHjKmkMei").Value = knjkmk(0).Kmk_mei
                    End If
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 一覧のアイテムのを更新した場合該当場所のデータを更新する
    ''' </summary>
    ''' <param name="sender">イベント発生元(入力セル)</param>
    ''' <param name="e">イベントのパラメータ</param>
    Private Sub TkyjrList_CellValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblTkyJryList.CellValueChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Text counts as keyword input when it starts with a half-width katakana character
            ' (U+FF61 to U+FF9F), or when it is all ASCII letters and digits but not numeric. For
            ' example, "ab1" is keyword input and "123" is not.
            Dim regPart1 As New System.Text.RegularExpressions.Regex("^[\uFF61-\uFF9F].*") ' 半角カナ
            Dim regPart2 As New System.Text.RegularExpressions.Regex("^[A-Za-z0-9]+$")     ' a-zA-Z0-9 | 半角
            Dim kmk As String
            If e.CellName = "CmcKrktKmkCd" Then
                kmk = NXStringUtil.Trim(ConverNullToEmpty(CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").EditedFormattedValue))
                If regPart1.IsMatch(kmk) OrElse (regPart2.IsMatch(kmk) AndAlso Not IsNumeric(kmk)) Then
                    ' The dependent cells are blanked before the search dialog opens, so a
                    ' cancelled search does not leave stale names behind.
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKrktKmkMei").Value = ""
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("TbcKrktHjKmkCd").Value = ""
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKrktHjKmkMei").Value = ""

                    Dim dlg As New KeyWordKmkDialogForm
                    dlg.InputValue = kmk
                    dlg.KnjKmkList = _knjkmkTbl
                    dlg.ShowDialog()

                    ' A pick fills all four Krkt cells. The code post-processing then runs on that
                    ' row to set the sub-code cell's ReadOnly state, and editing resumes.
                    If dlg.SelectedKnjKmkInfo IsNot Nothing Then
                        TblTkyJryList.EndEdit()
                        _keyWordSeted = True
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").Value = dlg.SelectedKnjKmkInfo.KnjKmkCd
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKrktKmkMei").Value = dlg.SelectedKnjKmkInfo.KnjKmkMei
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("TbcKrktHjKmkCd").Value = dlg.SelectedKnjKmkInfo.HjkmkCd
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKrktHjKmkMei").Value = dlg.SelectedKnjKmkInfo.HjkmkMei
                        CmcKrktCd_CellEditedFormattedValueChanged(CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Index)
                        TblTkyJryList.BeginEdit(False)
                    Else
                        ' Cancelling the dialog clears the typed keyword from the code cell and
                        ' sets _keyWordKmkFlg.
                        TblTkyJryList.EndEdit()
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd").Value = ""
                        _keyWordKmkFlg = True
                    End If
                    dlg.Dispose()
                End If
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                kmk = NXStringUtil.Trim(ConverNullToEmpty(CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").EditedFormattedValue))
                ' The Kskt cells follow the same keyword-dialog steps, ending in the Kskt
                ' post-processing.
                If regPart1.IsMatch(kmk) OrElse (regPart2.IsMatch(kmk) AndAlso Not IsNumeric(kmk)) Then
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKsktKmkMei").Value = ""
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("TbcKsktHjKmkCd").Value = ""
                    CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKsktHjKmkMei").Value = ""

                    Dim dlg As New KeyWordKmkDialogForm
                    dlg.InputValue = kmk
                    dlg.KnjKmkList = _knjkmkTbl
                    dlg.ShowDialog()

                    If dlg.SelectedKnjKmkInfo IsNot Nothing Then
                        TblTkyJryList.EndEdit()
                        _keyWordSeted = True
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").Value = dlg.SelectedKnjKmkInfo.KnjKmkCd
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKsktKmkMei").Value = dlg.SelectedKnjKmkInfo.KnjKmkMei
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("TbcKsktHjKmkCd").Value = dlg.SelectedKnjKmkInfo.HjkmkCd
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("LbcKsktHjKmkMei").Value = dlg.SelectedKnjKmkInfo.HjkmkMei
                        CmcKsktCd_CellEditedFormattedValueChanged(CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Index)
                        TblTkyJryList.BeginEdit(False)
                    Else
                        TblTkyJryList.EndEdit()
                        CType(TblTkyJryList.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd").Value = ""
                        _keyWordKmkFlg = True
                    End If
                    dlg.Dispose()
                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 借方科目コードにセットされた値の後処理
    ''' </summary>
    ''' <param name="rowIndex">借方科目コード所属行index</param>
    Private Sub CmcKrktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim select_index As Integer = -1
        Dim Pkukansigen As DateTime = Nothing
        Dim regPart1 As New System.Text.RegularExpressions.Regex("^[\uFF61-\uFF9F].*") ' 半角カナ
        Dim regPart2 As New System.Text.RegularExpressions.Regex("^[A-Za-z0-9]+$")     ' a-zA-Z0-9 | 半角
        Dim ctlDlg As New KeyWordKmkDialogForm

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' _needClear starts True and is set False only when a three-character code is
            ' resolved. That decides whether a partial entry wipes the dependent cells.
            _needClear = True
            CType(TblTkyJryList.Rows(rowIndex).Tag, MultiRowTagInfoTkyjr).IsChanged = True
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))
            ' For keyword text, the commit is deferred with BeginInvoke so it runs after this
            ' event finishes. The committed value then reaches TkyjrList_CellValueChanged, which
            ' opens the search dialog.
            If regPart1.IsMatch(kmkCd) OrElse (regPart2.IsMatch(kmkCd) AndAlso Not IsNumeric(kmkCd)) Then
                ' キーワードインクリメントサーチダイアログ表示	
                Me.BeginInvoke(Sub() TblTkyJryList.CommitEdit())
                Return
            End If
            Dim cb As ComboBoxCell = TryCast(CType(TblTkyJryList.Rows(rowIndex), GrapeCity.Win.MultiRow.Section).Cells("CmcKrktKmkCd"), ComboBoxCell)
            ' An empty code never matches an item. Otherwise the edited text is looked up among
            ' the combo items.
            If "".Equals(kmkCd) Then
                select_index = -1
            Else
                select_index = cb.Items.IndexOf(cb.EditedFormattedValue)
            End If

            ' An item match copies the entry's code, Kmk_mei, sub-code and sub-code Kmk_mei into
            ' the row in one step.
            If select_index <> -1 Then
                Dim KmkMst As KnjkmkMst = _knjkmkMstList(select_index)
                TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = KmkMst.KjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = KmkMst.KjkmkMei
                TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = KmkMst.HjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = KmkMst.HjkmkMei
            Else
                ' Typed text that is no master code's prefix clears all four Krkt cells and stops.
                Dim kmkCds As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd.StartsWith(kmkCd)).ToList
                If kmkCds.Count = 0 Then
                    TblTkyJryList.EndEdit()
                    TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                    Exit Sub
                End If

                ' A three-character prefix is taken as a complete code, and the first prefix match
                ' supplies its Kmk_mei. Shorter text, for example "11", blanks the dependent cells
                ' and keeps editing.
                If kmkCd.Length = 3 Then
                    TblTkyJryList.EndEdit()
                    TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value = kmkCd
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = kmkCds(0).Kmk_mei
                    _needClear = False
                Else
                    If _needClear Then
                        TblTkyJryList.Rows(rowIndex).Cells("LbcKrktKmkMei").Value = ""
                        TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                        TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                        TblTkyJryList.BeginEdit(False)
                        Return
                    Else
                        TblTkyJryList.BeginEdit(False)
                    End If
                End If
            End If

            ' The committed Value is re-read. When the first master match has Hj_kmk_umu_kbn = 1,
            ' the sub-code cell opens for editing; otherwise it is locked and emptied.
            kmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").Value))
            If Not "".Equals(kmkCd) Then
                Dim kmkCds As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd.StartsWith(kmkCd)).ToList
                If kmkCds(0).Hj_kmk_umu_kbn = 1 Then
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = False
                    If TblTkyJryList.CurrentCell IsNot Nothing AndAlso TblTkyJryList.CurrentCell.Name = "TbcKrktHjKmkCd" Then
                        TblTkyJryList.BeginEdit(False)
                    End If
                Else
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").ReadOnly = True
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                End If
            End If

            ' A typed three-character code moves focus to the Krkt sub-code cell, or to the Kskt
            ' code combo when that sub-code cell is locked.
            If kmkCd.Length = 3 AndAlso select_index = -1 Then
                TblTkyJryList.BeginEdit(False)
                TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "TbcKrktHjKmkCd")
                If TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly Then
                    TblTkyJryList.CurrentCellPosition = New CellPosition(TblTkyJryList.CurrentRow.Index, "CmcKsktKmkCd")
                End If
                TblTkyJryList.BeginEdit(False)
            ElseIf select_index <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                Dim dropdownLising As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If dropdownLising Is Nothing Then
                    Exit Sub
                End If

                If kmkCd.Length = 3 OrElse "".Equals(kmkCd) Then
                    If Not dropdownLising.DroppedDown Then
                        SendKeys.Send("{TAB}")
                        TblTkyJryList.BeginEdit(False)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 貸方科目コードにセットされた値の後処理
    ''' </summary>
    ''' <param name="rowIndex">貸方科目コード所属行index</param>
    Private Sub CmcKsktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim select_index As Integer = -1
        Dim Pkukansigen As DateTime = Nothing
        Dim regPart1 As New System.Text.RegularExpressions.Regex("^[\uFF61-\uFF9F].*") ' 半角カナ
        Dim regPart2 As New System.Text.RegularExpressions.Regex("^[A-Za-z0-9]+$")     ' a-zA-Z0-9 | 半角
        Dim ctlDlg As New KeyWordKmkDialogForm
        ' crlNext performs the same move the grid's Enter key does, and is used below to advance
        ' focus.
        Dim crlNext As New IL01CustomNext(Keys.Enter)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The row is tagged changed before any checks, so even text that is later cleared
            ' counts as an edit.
            CType(TblTkyJryList.Rows(rowIndex).Tag, MultiRowTagInfoTkyjr).IsChanged = True
            _needClear = True
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))
            If regPart1.IsMatch(kmkCd) OrElse (regPart2.IsMatch(kmkCd) AndAlso Not IsNumeric(kmkCd)) Then
                ' キーワードインクリメントサーチダイアログ表示	
                Me.BeginInvoke(Sub() TblTkyJryList.CommitEdit())
                Return
            End If
            Dim cb As ComboBoxCell = TryCast(CType(TblTkyJryList.Rows(rowIndex), GrapeCity.Win.MultiRow.Section).Cells("CmcKsktKmkCd"), ComboBoxCell)
            If "".Equals(kmkCd) Then
                select_index = -1
            Else
                select_index = cb.Items.IndexOf(cb.EditedFormattedValue)
            End If
            If select_index <> -1 Then
                Dim KmkMst As KnjkmkMst = _knjkmkMstList(select_index)
                ' On the last row with a closed dropdown, the edit is ended before values are
                ' written, so the editor does not put its text back.
                If rowIndex = TblTkyJryList.RowCount - 1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                    Dim dropdownkoumoku As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                    If dropdownkoumoku IsNot Nothing Then
                        If Not dropdownkoumoku.DroppedDown Then
                            TblTkyJryList.EndEdit()
                        End If
                    End If
                End If

                TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = KmkMst.KjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = KmkMst.KjkmkMei
                TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = KmkMst.HjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = KmkMst.HjkmkMei
            Else
                'キーワード検索をする
                Dim kmkCds As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd.StartsWith(kmkCd)).ToList
                ' The Kskt cells use the same prefix rules: no match clears all four cells, three
                ' characters resolve the code, and shorter text blanks the dependents.
                If kmkCds.Count = 0 Then
                    TblTkyJryList.EndEdit()
                    TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                    Exit Sub
                End If
                If kmkCd.Length = 3 Then
                    TblTkyJryList.EndEdit()
                    TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = kmkCd
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = kmkCds(0).Kmk_mei
                    _needClear = False
                Else
                    If _needClear Then
                        TblTkyJryList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
                        TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                        TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                        TblTkyJryList.BeginEdit(False)
                        Return
                    Else
                        TblTkyJryList.BeginEdit(False)
                    End If
                End If
            End If

            kmkCd = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value))
            If Not "".Equals(kmkCd) Then
                Dim kmkCds As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where knjkmk.Kmk_cd.StartsWith(kmkCd)).ToList
                If kmkCds(0).Hj_kmk_umu_kbn = 1 Then
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = False
                    If TblTkyJryList.CurrentCell IsNot Nothing AndAlso TblTkyJryList.CurrentCell.Name = "TbcKsktHjKmkCd" Then
                        TblTkyJryList.BeginEdit(False)
                    End If
                Else
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = True
                    TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                    TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                End If
                ' Unlike the Krkt side, focus advances with crlNext, and not at all on the last
                ' row. Editing then restarts in whichever cell holds focus.
                If kmkCd.Length = 3 AndAlso select_index = -1 Then
                    TblTkyJryList.BeginEdit(False)
                    If Not rowIndex = TblTkyJryList.RowCount - 1 Then
                        crlNext.Execute(TblTkyJryList)
                    End If
                    TblTkyJryList.BeginEdit(False)
                Else
                    If select_index <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
                        Dim dropdownkoumoku As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                        If dropdownkoumoku Is Nothing Then
                            Exit Sub
                        End If

                        ' After an item match with a closed list, a three-character or empty code
                        ' advances focus the same way.
                        If kmkCd.Length = 3 OrElse "".Equals(kmkCd) Then
                            If Not dropdownkoumoku.DroppedDown Then
                                If Not rowIndex = TblTkyJryList.RowCount - 1 Then
                                    crlNext.Execute(TblTkyJryList)
                                End If
                                TblTkyJryList.BeginEdit(False)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub


    ''' <summary>
    ''' 入力行がEnter時終了前の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元(入力セル)</param>
    ''' <param name="e">イベントのパラメータ</param>
    Private Sub TblNyrykJrList_CellEnter(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblTkyJryList.CellEnter

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' F7 (the FG02 picker) is enabled only while one of the four code or sub-code cells
            ' has focus, because BtnF7_Click fills only those cells.
            If "CmcKrktKmkCd".Equals(e.CellName) OrElse "TbcKrktHjKmkCd".Equals(e.CellName) OrElse "CmcKsktKmkCd".Equals(e.CellName) OrElse "TbcKsktHjKmkCd".Equals(e.CellName) Then
                ''科目コードF7ボタン可能処理
                BtnF7.Enabled = True
            Else
                ''科目コードF7ボタン不可能処理
                BtnF7.Enabled = False
            End If
            ' The context menu is rebuilt on every cell entry from RowEdit's current lists.
            MyBase.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' CellEditedFormattedValueChanged値が更新される時、それに対する処理
    ''' 一つの行情報が新しい作っている行から更新する行に変更の時、その行はNewLineのタグを消し
    ''' </summary>
    ''' <param name="sender">イベント発生元(入力セル)</param>
    ''' <param name="e">イベントのパラメータ</param>
    Private Sub TblTkyJryList_CellEditedFormattedValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.CellEditedFormattedValueChangedEventArgs) Handles TblTkyJryList.CellEditedFormattedValueChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            _keyWordSeted = False
            ' A mouse pick in a code combo sets this flag. The first change event after it is
            ' swallowed whole, including the dirty-state update.
            If _comboMouseSelected Then
                _comboMouseSelected = False
                Exit Sub
            End If

            ' Each code or sub-code cell hands off to its own post-processing method. Tky_mei
            ' edits fall straight through to the dirty-state update below.
            If e.CellName = "CmcKrktKmkCd" Then
                '借方科目名称にセットされた後処理
                CmcKrktCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "CmcKsktKmkCd" Then
                '貸方科目名称にセットされた後処理
                CmcKsktCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "TbcKrktHjKmkCd" Then
                TxtcKrkthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
            ElseIf e.CellName = "TbcKsktHjKmkCd" Then
                TxtcKskthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
            End If

            ' Any edit to a row that is not new marks it changed and enables saving immediately.
            If Not CType(TblTkyJryList.Rows(e.RowIndex).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsNewLine Then
                BtnEnter.Enabled = True
                _kousinFlg = True
                CType(TblTkyJryList.Rows(e.RowIndex).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged = True
                Exit Sub
            Else
                'NewLineの摘要日行の3つセルは全部空白的場合変更ではない
                If e.RowIndex = TblTkyJryList.RowCount - 1 Then
                    If "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(e.RowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue)) AndAlso
                        "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(e.RowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue)) AndAlso
                        "".Equals(ConverNullToEmpty(TblTkyJryList.Rows(e.RowIndex).Cells("TbcTkyMei").EditedFormattedValue)) Then
                        CType(TblTkyJryList.Rows(e.RowIndex).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged = False
                    Else
                        CType(TblTkyJryList.Rows(e.RowIndex).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged = True
                    End If
                Else
                    CType(TblTkyJryList.Rows(e.RowIndex).Tag, Nichijou.Common.MultiRowTagInfoTkyjr).IsChanged = True
                End If
            End If

            ' The dirty state is rebuilt from every row's tag plus the deleted-row flag, so
            ' reverting the last edit can disable the Enter button again.
            For index As Integer = 0 To TblTkyJryList.RowCount - 1
                If CType(TblTkyJryList.Rows(index).Tag, MultiRowTagInfoTkyjr).IsChanged OrElse _isKsonRowDeleted Then
                    BtnEnter.Enabled = True
                    _kousinFlg = True
                    Exit For
                End If
                BtnEnter.Enabled = False
                _kousinFlg = False
            Next

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 借方補助科目コードにセットされた値の後処理
    ''' </summary>
    ''' <param name="rowIndex">借方補助科目コード所属行index</param>
    Private Sub TxtcKrkthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Tags the row changed and resets _needClear before the Krkt sub-code is resolved.
            CType(TblTkyJryList.Rows(rowIndex).Tag, MultiRowTagInfoTkyjr).IsChanged = True
            _needClear = True
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))
            ' A sub-code is accepted only beside a code of exactly three characters. Otherwise the
            ' sub-code and its Kmk_mei are emptied.
            If kmkCd.Length <> 3 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If

            Dim hjkmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").EditedFormattedValue))
            ' Master entries are matched two ways: code prefix plus sub-code prefix, and code
            ' prefix plus sub-code suffix. For example, typed "1" matches "100" by prefix and
            ' "001" by suffix.
            Dim kmkTypes As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where (knjkmk.Kmk_cd.StartsWith(kmkCd) AndAlso knjkmk.Hj_kmk_cd.StartsWith(hjkmkCd))).ToList
            Dim kmkTypes2 As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where (knjkmk.Kmk_cd.StartsWith(kmkCd) AndAlso knjkmk.Hj_kmk_cd.EndsWith(hjkmkCd))).ToList

            ''一致する補助科目が存在しない場合クリア
            If kmkTypes.Count = 0 AndAlso kmkTypes2.Count = 0 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If

            ' A full three-character sub-code is written back with the Kmk_mei of the first prefix
            ' match. For three characters, prefix and suffix matching both mean equality.
            If hjkmkCd.Length = 3 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = hjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = kmkTypes(0).Kmk_mei
                _needClear = False
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If
            ' A partial sub-code blanks the Kmk_mei label until more characters arrive.
            If _needClear Then
                TblTkyJryList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
            End If

            TblTkyJryList.BeginEdit(False)
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 貸方補助科目コードにセットされた値の後処理
    ''' </summary>
    ''' <param name="rowIndex">貸方補助科目コード所属行index</param>
    Private Sub TxtcKskthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The Kskt sub-code follows the same rules against the Kskt code combo's edited text.
            CType(TblTkyJryList.Rows(rowIndex).Tag, MultiRowTagInfoTkyjr).IsChanged = True
            _needClear = True
            Dim kmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))
            If kmkCd.Length <> 3 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If

            Dim hjkmkCd As String = NXStringUtil.Trim(ConverNullToEmpty(TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").EditedFormattedValue))
            Dim kmkTypes As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where (knjkmk.Kmk_cd.StartsWith(kmkCd) AndAlso knjkmk.Hj_kmk_cd.StartsWith(hjkmkCd))).ToList
            Dim kmkTypes2 As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl Where (knjkmk.Kmk_cd.StartsWith(kmkCd) AndAlso knjkmk.Hj_kmk_cd.EndsWith(hjkmkCd))).ToList

            ''一致する補助科目が存在しない場合クリア
            If kmkTypes.Count = 0 AndAlso kmkTypes2.Count = 0 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If

            If hjkmkCd.Length = 3 Then
                TblTkyJryList.EndEdit()
                TblTkyJryList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = hjkmkCd
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = kmkTypes(0).Kmk_mei
                _needClear = False
                TblTkyJryList.BeginEdit(False)
                Exit Sub
            End If
            If _needClear Then
                TblTkyJryList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
                TblTkyJryList.BeginEdit(False)
            End If

            TblTkyJryList.BeginEdit(False)
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#Region "プロテクトメソッド"


    ''' <summary>
    ''' Nullを変換し、空白にする
    ''' </summary>
    ''' <param name="objectString"></param>
    Private Function ConverNullToEmpty(ByVal objectString As Object) As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Nothing becomes "". Anything else is converted with CStr and trimmed with
            ' NXStringUtil.Trim. Because of this, callers compare against "" rather than padded
            ' values.
            If objectString Is Nothing Then
                Return ""
            End If

            Return NXStringUtil.Trim(CStr(objectString))
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' デザイナーのサポートに必要なメソッド呼び出します。
        InitializeComponent()
        ' InitializeComponentの後で初期化してください
        InitializeMultiRow()

        ' Load is wired up by hand, after the grid key bindings are in place. IL01Form_Load is
        ' also called directly after each save to redisplay the data.
        AddHandler Me.Load, AddressOf IL01Form_Load
    End Sub
    Private Sub InitializeMultiRow()
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Shift+Tab以外有効
            Me.TblTkyJryList.ShortcutKeyManager.Unregister(Keys.Tab)
            Me.TblTkyJryList.ShortcutKeyManager.Register(New IL01CustomNext(Keys.Tab), Keys.Tab)
            Me.TblTkyJryList.ShortcutKeyManager.Unregister(Keys.Enter)
            Me.TblTkyJryList.ShortcutKeyManager.Register(New IL01CustomNext(Keys.Enter), Keys.Enter)
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try

    End Sub

#End Region


#Region "EditingControlイベント関連"
    ''' <summary>
    ''' 編集コントロール作成イベント
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">EditingControlShowingイベント引数</param>
    Private Sub TblTkyJryList_EditingControlShowing(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.EditingControlShowingEventArgs) Handles TblTkyJryList.EditingControlShowing
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim textBoxEdcdtingControl As GrapeCity.Win.MultiRow.TextBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.TextBoxEditingControl)
        Dim comboBoxEditingControl As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(e.Control, GrapeCity.Win.MultiRow.ComboBoxEditingControl)

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            '右クリックメニューを無効にする
            If textBoxEdcdtingControl IsNot Nothing Then
                ' Editors get an empty context menu so the text box's own right-click menu never
                ' appears over the grid.
                textBoxEdcdtingControl.ContextMenuStrip = _emptyContextMenu
            End If
            If comboBoxEditingControl IsNot Nothing Then
                comboBoxEditingControl.ContextMenuStrip = _emptyContextMenu
            End If

            ' The grid can hand back the same editing control for later cells. Removing each
            ' handler before adding it keeps a single subscription.
            If TypeOf e.Control Is GrapeCity.Win.MultiRow.TextBoxEditingControl Then
                If textBoxEdcdtingControl IsNot Nothing Then
                    ''後処理
                    RemoveHandler textBoxEdcdtingControl.KeyDown, AddressOf textBoxEditingControl_KeyDown
                    AddHandler textBoxEdcdtingControl.KeyDown, AddressOf textBoxEditingControl_KeyDown

                    RemoveHandler textBoxEdcdtingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler textBoxEdcdtingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress

                    RemoveHandler textBoxEdcdtingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler textBoxEdcdtingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                End If
            ElseIf TypeOf e.Control Is GrapeCity.Win.MultiRow.ComboBoxEditingControl Then
                ' Only DropDown-style combos get these handlers. They share the text box KeyPress
                ' and KeyUp handlers, so the _checkResult gating applies to both kinds of editor.
                If comboBoxEditingControl IsNot Nothing And comboBoxEditingControl.DropDownStyle = ComboBoxStyle.DropDown Then
                    ''前処理
                    ''ドロップダウンリストの選択中の変化を排除
                    RemoveHandler comboBoxEditingControl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel
                    AddHandler comboBoxEditingControl.MouseWheel, AddressOf comboBoxEditingControl_MouseWheel

                    ''ドロップダウン時のキー書き込みを禁止する
                    RemoveHandler comboBoxEditingControl.DropDown, AddressOf comboBoxEditingControl_DropDown
                    AddHandler comboBoxEditingControl.DropDown, AddressOf comboBoxEditingControl_DropDown

                    ''キー入力した時のエラーが発生している場合、Enter以外のキーを処理しない
                    RemoveHandler comboBoxEditingControl.KeyDown, AddressOf comboBoxEditingControl_KeyDown
                    AddHandler comboBoxEditingControl.KeyDown, AddressOf comboBoxEditingControl_KeyDown


                    RemoveHandler comboBoxEditingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress
                    AddHandler comboBoxEditingControl.KeyPress, AddressOf textBoxEditingControl_KeyPress

                    RemoveHandler comboBoxEditingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp
                    AddHandler comboBoxEditingControl.KeyUp, AddressOf TextBoxEditingControl_KeyUp

                    RemoveHandler comboBoxEditingControl.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted
                    AddHandler comboBoxEditingControl.SelectionChangeCommitted, AddressOf comboBoxEditingControl_SelectionChangeCommitted
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 科目コードドロップダウンリスト表示前処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">EventArgsイベント引数</param>
    Private Sub comboBoxEditingControl_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim nCPLay As New NichijouCommonPLayer
        Dim combo As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Takes the snapshot BtnEsc_Click restores when Esc closes an open list. It is taken
            ' only when the active editor is a combo.
            If Me.getCurrentMultiRow().EditingControl Is Nothing Then
                Return
            End If
            combo = TryCast(Me.getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
            If combo Is Nothing Then
                Return
            End If
            If "CmcKrktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) Then
                _motoKmkCd = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("CmcKrktKmkCd").Value)
                _motoKmkName = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("LbcKrktKmkMei").Value)
                _motoHjKmkCd = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").Value)
                _motoHjKmkCdKasei = TblTkyJryList.CurrentRow.Cells("TbcKrktHjKmkCd").ReadOnly
                _motoHjKmkName = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("LbcKrktHjKmkMei").Value)
            ElseIf "CmcKsktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) Then
                _motoKmkCd = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("CmcKsktKmkCd").Value)
                _motoKmkName = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("LbcKsktKmkMei").Value)
                _motoHjKmkCd = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").Value)
                _motoHjKmkCdKasei = TblTkyJryList.CurrentRow.Cells("TbcKsktHjKmkCd").ReadOnly
                _motoHjKmkName = nCPLay.ConverNullToEmpty(TblTkyJryList.CurrentRow.Cells("LbcKsktHjKmkMei").Value)
            End If
            ' The pending-change flag is saved with the snapshot, so an Esc cancel also undoes the
            ' dirty state the pick caused.
            _motoKoshinFlg = _kousinFlg
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ドロップダウンリストの選択中の変化を排除
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">KeyEventArgs イベント引数</param>
    Private Sub comboBoxEditingControl_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Marks that the wheel was used, so the next arrow key in
            ' comboBoxEditingControl_KeyDown does not force a selection.
            _scrolling = True
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックスキー入力処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">KeyEventArgs イベント引数</param>
    Private Sub comboBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As Cell = Nothing
        Dim selectedKey As String = Nothing
        Dim selectedIndex As Integer = 0
        Dim combo As GrapeCity.Win.MultiRow.ComboBoxEditingControl
        ' Each key press starts from "0". KeyPress and KeyUp act only on the values "1", "8" and
        ' "9" left by the check below.
        _checkResult = "0"
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            TblTkyJryList.BeginEdit(True)
            currentCell = Me.getCurrentCell()
            If Me.getCurrentMultiRow().EditingControl IsNot Nothing Then
                combo = TryCast(Me.getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
                If combo Is Nothing Then
                    Return
                End If
                ' Up or Down opens a closed list and consumes the key. If nothing is selected and
                ' the wheel was not used, item index 1 is selected.
                If e.KeyData = Keys.Down OrElse e.KeyData = Keys.Up Then
                    If Not combo.DroppedDown Then
                        combo.DroppedDown = True
                        e.Handled = True
                        If combo.SelectedIndex = -1 AndAlso Not _scrolling Then
                            combo.SelectedIndex = 1
                        End If
                    End If
                ElseIf e.KeyData = Keys.[F4] Then
                    e.Handled = True
                Else
                    ' Any other key is judged by NichijouCommon.IsCanInput. It uses this screen's
                    ' key "IL01", the cell's current text, the selection and the caret position.
                    _selectedStr = combo.SelectedText
                    ' 入力可能状態を調べる	
                    _checkResult = NichijouCommon.IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(CType(currentCell, ComboBoxCell)), getChkArrKey(), False, _selectedStr, combo.SelectionStart, e)
                End If
            End If
            _scrolling = False
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ボックスキー入力処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">KeyEventArgs イベント引数</param>
    Private Sub textBoxEditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim currentCell As Cell = Nothing
        Dim box As GrapeCity.Win.MultiRow.TextBoxEditingControl
        Dim selectedKey As String = Nothing
        Dim selectedIndex As Integer = 0
        _checkResult = "0"
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            currentCell = Me.getCurrentCell()
            If Me.getCurrentMultiRow().EditingControl Is Nothing Then
                Return
            End If
            box = TryCast(Me.getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.TextBoxEditingControl)
            If box Is Nothing Then
                Return
            End If
            ' Ctrl+Enter while the Enter button is disabled sets "1", so KeyPress swallows the
            ' resulting character.
            If e.Control AndAlso e.KeyCode = Keys.Enter Then
                If Not Me.BtnEnter.Enabled Then
                    _checkResult = "1"
                    Return
                End If
            ElseIf e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
                ' Ctrl+C and Ctrl+V without Alt or Shift in the Tky_mei cell use the grid's own
                ' Copy and Paste actions. They return before the input check, leaving "0".
                If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.V Then
                    If "TbcTkyMei".Equals(TblTkyJryList.CurrentCell.Name) Then
                        If e.KeyCode = Keys.C Then
                            EditingActions.Copy.Execute(TblTkyJryList)
                            Return
                        Else
                            EditingActions.Paste.Execute(TblTkyJryList)
                            Return
                        End If
                    End If
                End If
            End If
            _selectedStr = box.SelectedText
            ' 入力可能状態を調べる	
            _checkResult = NichijouCommon.IsCanInput(currentCell.Name, NichijouCommon.GetCellEditedText(CType(currentCell, TextBoxCell)), getChkArrKey(), False, _selectedStr, box.SelectionStart, e)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 日付か科目をKeyPress
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">KeyEventArgs イベント引数</param>
    Private Sub textBoxEditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Results "1" and "9" swallow the character, so KeyDown's check can block typing.
            If String.Equals(_checkResult, "1") OrElse String.Equals(_checkResult, "9") Then
                e.Handled = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' ボックスKeyUp処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">EventArgsイベント引数</param>
    Private Sub TextBoxEditingControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Results "8" and "9" send Enter after the key is released and reopen editing. The
            ' result is then set to "1", so further characters are blocked until the next KeyDown
            ' resets it.
            If String.Equals(_checkResult, "8") OrElse String.Equals(_checkResult, "9") Then
                SendKeys.Send("{Enter}")
                TblTkyJryList.BeginEdit(False)
                _checkResult = "1"
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 現在のマルチロウを取得する
    ''' </summary>
    Private Function getCurrentMultiRow() As GrapeCity.Win.MultiRow.GcMultiRow
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START")
        Try
            ' Always the one grid on this screen. Callers use this method in place of the field
            ' name.
            Return Me.TblTkyJryList
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 現在のセル取得
    ''' </summary>
    Private Function getCurrentCell() As GrapeCity.Win.MultiRow.Cell
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START")
        Try
            Return Me.getCurrentMultiRow().CurrentCell
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 画面⼊⼒項⽬の定義チェック	
    ''' </summary>
    Private Function getChkArrKey() As String
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        _logger.WriteInfoLog(methodName, "METHOD_START")
        Try
            ' The fixed screen key that IsCanInput uses to pick this screen's input rules.
            Return "IL01"
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Function

#End Region

#Region "multirowイベント関連"
    ''' <summary>
    ''' 行が構成後、入力可能のタグを設定する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">origanalRowIndex 行インデックス</param>
    Private Sub TblTkyJryList_RowsAdded(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.RowsAddedEventArgs) Handles TblTkyJryList.RowsAdded
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' Rows added during loading or row editing are set up by those code paths, so this
            ' handler skips them.
            If _isLoad Then
                Exit Sub
            End If

            ' A user-added row is appended, so it gets the new-row setup and its LbcNo equals the
            ' new row count. For example, the fifth row is numbered 5.
            AddNewLine(TblTkyJryList.Rows(e.RowIndex))
            DirectCast(TblTkyJryList.Rows(e.RowIndex), GrapeCity.Win.MultiRow.Section).Cells("LbcNo").Value = TblTkyJryList.RowCount

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' 行追加時押されたEnt⻑キーをソースいくつ⾏とを視点にして、
    ''' 続き動作の処理を⾏う
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">origanalRowIndex 行インデックス</param>
    Private Sub TblTkyJryList_RowsAdding(ByVal sender As System.Object, ByVal e As GrapeCity.Win.MultiRow.RowsAddingEventArgs) Handles TblTkyJryList.RowsAdding
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The session flag is False until this add has passed every check, so listeners can
            ' tell an allowed add from a refused one.
            Nichijou.Common.BRASession.SetAttribute("NCJ.IF_RowAdded", False)
            If _isLoad Then
                Exit Sub
            End If
            ' Adding stops once the grid holds more than 32734 rows.
            If TblTkyJryList.RowCount > 32734 Then
                '上限を超える場合、追加しない
                e.Cancel = True
            Else

                ' The current row is read into a T004_tkyjr and validated with CheckOneLine before
                ' the grid may grow. A failure cancels the add.
                Dim tky As New T004_tkyjr
                Dim currentRow As GrapeCity.Win.MultiRow.Row = TblTkyJryList.CurrentRow
                tky.Knr_no = CType(currentRow.Cells("LbcNo").Value, Integer)
                tky.Tky_mei = ConverNullToEmpty(CType(currentRow.Cells("TbcTkyMei").Value, String))
                tky.Krkt_kmk_cd = ConverNullToEmpty(CType(currentRow.Cells("CmcKrktKmkCd").FormattedValue, String))
                tky.Krkt_hj_kmk_cd = ConverNullToEmpty(CType(currentRow.Cells("TbcKrktHjKmkCd").Value, String))
                tky.Kskt_kmk_cd = ConverNullToEmpty(CType(currentRow.Cells("CmcKsktKmkCd").FormattedValue, String))
                tky.Kskt_hj_kmk_cd = ConverNullToEmpty(CType(currentRow.Cells("TbcKsktHjKmkCd").Value, String))
                ' The row is tagged changed before validation. CheckOneLine clears the tag on
                ' success, and the new-row branch below sets it again, so only a row already in
                ' the grid ends up untagged.
                CType(currentRow.Tag, MultiRowTagInfoTkyjr).IsChanged = True
                If Not CheckOneLine(tky, TblTkyJryList.CurrentRow.Index) Then
                    ''エラーがある場合、追加処理を行わない
                    e.Cancel = True
                    Return
                End If
                'CellLeaveイベントなのか、こっちのほうが先に発生する
                If CType(TblTkyJryList.CurrentRow.Tag, MultiRowTagInfoTkyjr).IsNewLine Then
                    CType(TblTkyJryList.CurrentRow.Tag, MultiRowTagInfoTkyjr).IsChanged = True
                End If
                Nichijou.Common.BRASession.SetAttribute("NCJ.IF_RowAdded", True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 入力行選択する前処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">origanalRowIndex 行インデックス</param>
    Private Sub TblTkyJryList_CellMouseDown(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellMouseEventArgs) Handles TblTkyJryList.CellMouseDown
        ' A right click on a selectable row first moves the current cell to the clicked cell. A
        ' row-header cell maps to column 1, as the comments below explain. Any other mouse button
        ' starts editing at once.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If e.Scope = GrapeCity.Win.MultiRow.CellScope.Row AndAlso TblTkyJryList.Rows(e.SectionIndex).Selectable Then
                If TblTkyJryList.Template.Row.Cells(e.CellIndex).[GetType]() Is GetType(GrapeCity.Win.MultiRow.RowHeaderCell) Then
                    'ヘッダー列の場合、0行目の0列目へカレントセル移動を行うと、例外が発生する可能性がある
                    '0行目の1列目へカレントセル移動を行う
                    TblTkyJryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.Scope, e.RowIndex, 1)
                Else
                    '右クリックされたセルにカレントセル移動する
                    TblTkyJryList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.Scope, e.RowIndex, e.CellIndex)
                End If
            End If
        Else
            TblTkyJryList.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' textBox内のカーソル移動操作を有効にします。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">origanalRowIndex 行インデックス</param>
    Private Sub TblTkyJryList_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TblTkyJryList.GotFocus
        ' Editing starts as soon as the grid gets focus, so typing goes straight into the current
        ' cell.
        TblTkyJryList.BeginEdit(True)
    End Sub

    ''' <summary>
    '''    行スクロールした後、編集終了	
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">origanalRowIndex 行インデックス</param>
    Private Sub TblTkyJryList_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TblTkyJryList.Scroll
        ' Scrolling ends any edit, so an editor is not left open over a cell that scrolled out of
        ' view.
        TblTkyJryList.EndEdit()
    End Sub

    ''' <summary>
    '''  コンボ・マウス選択されたの場合、選択された値を戻る	
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">KeyEventArgs イベント引数</param>
    Private Sub comboBoxEditingControl_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            If Me.getCurrentMultiRow().EditingControl Is Nothing Then
                Return
            End If
            Dim combo As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(Me.getCurrentMultiRow().EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
            If combo Is Nothing Then
                Return
            End If
            ' A committed mouse pick in a code combo writes the item text into the cell. It also
            ' sets the flag that makes the next CellEditedFormattedValueChanged return early.
            If Not (TblTkyJryList.CurrentCell Is Nothing) Then
                If "CmcKrktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) OrElse "CmcKsktKmkCd".Equals(TblTkyJryList.CurrentCell.Name) Then
                    _comboMouseSelected = True
                    TblTkyJryList.CurrentCell.Value = combo.SelectedItem.ToString()
                End If
            End If
        Catch ex As Exception

            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub


    ''' <summary>
    ''' 入力行之外のスペースを選択する時、全行が編集中値を確定する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">MouseEventArgs イベント引数</param>
    Private Sub TblTkyJryList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TblTkyJryList.MouseDown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' A click on empty grid space refreshes the row-edit flags and the context menu
            ' exactly as a click on the form does.
            IL01Form_MouseDown(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    ''' <summary>
    ''' IL01キーボードボタン状態を設定する
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">MouseEventArgs イベント引数</param>
    Private Sub IL01Form_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim listEnabled(5) As Boolean
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' Uses the same enabling rules as BtnF10_Click but leaves the RowEdit panel hidden. It
            ' only refreshes the flags and the context menu.
            If TblTkyJryList.RowCount = 0 Then
                listEnabled(0) = False
                listEnabled(1) = False
                listEnabled(2) = False
                listEnabled(3) = False
                listEnabled(4) = True
            Else
                listEnabled(0) = True
                listEnabled(1) = True
                listEnabled(2) = True
                listEnabled(3) = True
                listEnabled(4) = True
            End If
            If TblTkyJryList.RowCount >= 999 Then
                listEnabled(4) = False
            Else
                listEnabled(4) = True
            End If
            ' The paste entry follows _canPaste, which stays True after the first row copy.
            If _canPaste = False Then
                listEnabled(2) = False
            Else
                listEnabled(2) = True
            End If
            RowEdit.RowEditEnabledList = listEnabled
            MyBase.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, RowEdit.RowEditOptionsList, RowEdit.RowEditEnabledList, True)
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
