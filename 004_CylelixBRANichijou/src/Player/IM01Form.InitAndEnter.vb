' Builds and checks the grid of journal templates on this input screen. InitForm loads the
' templates through IM01FLayer and moves any template whose debit or credit subject code is
' missing from the subject master into _hiddenMnnyrykList. It fills one grid row per remaining
' template, with cascading category, name and detail combo lists and subject code combos, and adds
' a blank entry row while there are fewer than 999 rows. BtnEnter_Click stores the current row in
' _selectRowNo, which InitForm reads to place the cursor, and then hands off to InsertMnnyryk.
' CheckOneLine checks one row in a fixed order and stops at the first failure, showing a message
' and putting the cursor on the failing cell; it uses CheckKmkCdExist for the master lookups.
Option Strict Off

Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports System.Reflection
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player.MessageHandler

Namespace Player
''' <summary>
''' 入力抽出画面クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class IM01Form
    Inherits BRABaseForm

#Region "コントロール"

#End Region

#Region "変数定義"


#End Region

#Region "制御処理"

    ''' <summary>
    ''' 初期画面表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()

        ' ログ開始処理
        ' ログ開始(メソッド名の取得）
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        ' These hold the current template's values so the combo queries below can filter by the
        ' row's own category and name.
        Dim hyoujiGyo As Integer
        Dim trhkBrMei As String
        Dim trhkNyMei As String
        Dim krktKmkCd As String
        Dim ksktKmkCd As String

        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' _isLoad stays True while the grid is being filled, so other code can tell loading
            ' apart from user edits.
            _isLoad = True

            '名入力リスト情報検索
            Dim flayer As IM01FLayer = New IM01FLayer()
            ' The result still contains templates with no names at all; the query below removes
            ' them.
            Dim mnnyrykTbl As List(Of T005_mnnyryk) = flayer.SearchMnnyrykList()

            '表示行設定
            hyoujiGyo = 1

            ' For a String, VB's "<> Nothing" also rejects an empty string, so this keeps the
            ' templates that have at least one of the three names. The Order By fixes the grid's
            ' row order.
            _mnnyrykSaiBanTbl = (From item As T005_mnnyryk In mnnyrykTbl
                                Where item.Trhk_br_mei <> Nothing OrElse item.Trhk_ny_mei <> Nothing OrElse item.Trhk_dtl_mei <> Nothing
                                Order By item.Org_kbn, item.Gyo_no, item.Kskt_seq
                                Select item).ToList()

            '名入力をすべて取得
            Dim tblAllMnnyryk As List(Of T005_mnnyryk) = New List(Of T005_mnnyryk)
            ' A template goes to the hidden list when its debit code or its credit code has no
            ' match in _knjkmkTbl, even if the other code exists.
            Dim mnnyryk As T005_mnnyryk
            For index = 0 To _mnnyrykSaiBanTbl.Count - 1
                mnnyryk = _mnnyrykSaiBanTbl(index)

                '科目マスタに存在しない科目を検索
                Dim kmkList As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl
                                    Where knjkmk.Kmk_cd = mnnyryk.Krkt_kmk_cd
                                    Select knjkmk).ToList()

                '科目マスタに存在しない科目を検索
                Dim kmkList2 As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In _knjkmkTbl
                                    Where knjkmk.Kmk_cd = mnnyryk.Kskt_kmk_cd
                                    Select knjkmk).ToList()

                If (kmkList.Count = 0 OrElse kmkList2.Count = 0) Then
                    tblAllMnnyryk.Add(mnnyryk)
                End If
            Next
            ' The hidden templates are kept aside and never shown in the grid.
            _hiddenMnnyrykList = tblAllMnnyryk
            ' The visible list keeps the sort order of _mnnyrykSaiBanTbl minus the hidden
            ' templates, so grid row order follows Org_kbn, Gyo_no and Kskt_seq.
            _mnnyrykTbl = _mnnyrykSaiBanTbl.Except(tblAllMnnyryk).ToList()

            '取引の分類List
            _trhkBrList = (From item As T005_mnnyryk In _mnnyrykTbl
                          Order By item.Org_kbn
                          Select item.Trhk_br_mei).Distinct().ToList()

            ' Subjects flagged "1" in Char_spc_zngk_flg are left out of this list, so their names
            ' are never shown in the name labels below, although CheckKmkCdExist still accepts
            ' their codes because it searches the full _knjkmkTbl.
            Me._kmkList = (From item As T002_knjkmk In _knjkmkTbl
                                   Where item.Char_spc_zngk_flg Is Nothing OrElse item.Char_spc_zngk_flg <> "1" _
                                    Order By item.Kmk_nm Ascending _
                                    Select item).ToList()

            Dim commonPLayer As New NichijouCommonPLayer
            ' The screen's horizontal DPI is stored in the session under NCJ.IF_DPI, and the Using
            ' block disposes the Graphics object afterwards.
            Using dpiGraphics As System.Drawing.Graphics = Me.CreateGraphics()
                Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_DPI", dpiGraphics.DpiX)
            End Using
            commonPLayer.SetMutiRowFont(Me.TblNyrykJrList)

            ' Each entry's DisplayMember is what both subject code combos list for every row.
            Me._knjkmkMstList = commonPLayer.InitKamokuCdCmb()

            '行を設定
            Me.TblNyrykJrList.Rows.Clear()
            ' Rows are cleared first so a reload does not keep cells or combo items from an
            ' earlier load.
            Me.TblNyrykJrList.RowCount = _mnnyrykTbl.Count

            'イベントを一時停止
            RemoveHandler TblNyrykJrList.CellValueChanged, AddressOf TblNyrykJrList_CellValueChanged

            ' Each grid row matches the same index in _mnnyrykTbl, and that record is also
            ' attached to the row's Tag at the end of each pass.
            For rowIndex As Integer = 0 To _mnnyrykTbl.Count - 1

                Dim row As GrapeCity.Win.MultiRow.Row = Me.TblNyrykJrList.Rows(rowIndex)
                trhkBrMei = _mnnyrykTbl(rowIndex).Trhk_br_mei
                trhkNyMei = _mnnyrykTbl(rowIndex).Trhk_ny_mei
                krktKmkCd = _mnnyrykTbl(rowIndex).Krkt_kmk_cd
                ksktKmkCd = _mnnyrykTbl(rowIndex).Kskt_kmk_cd

                '行
                row.Cells("LbcNo").Value = rowIndex + 1

                '取引の分類
                For brIndex As Integer = 0 To Me._trhkBrList.Count - 1
                    ' Every row's category combo gets the full distinct category list, ordered by
                    ' Org_kbn.
                    DirectCast(row.Cells("CmcTrhkBrMei"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(_trhkBrList(brIndex))
                Next
                row.Cells("CmcTrhkBrMei").Value = trhkBrMei

                '取引の名称
                Me._trhkNyList = (From item As T005_mnnyryk In _mnnyrykTbl
                                  Where (item.Trhk_br_mei = trhkBrMei)
                                  Order By item.Org_kbn
                                  Select item.Trhk_ny_mei).Distinct().ToList()
                ' The name combo only offers names used under this row's category. For example, a
                ' row in a category with two templates named A and B lists just A and B.
                ' _trhkNyList is overwritten on each pass, so after the loop it holds the last
                ' row's list.
                For nyIndex As Integer = 0 To Me._trhkNyList.Count - 1
                    DirectCast(row.Cells("CmcTrhkNyMei"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(Me._trhkNyList(nyIndex))
                Next
                row.Cells("CmcTrhkNyMei").Value = _mnnyrykTbl(rowIndex).Trhk_ny_mei


                '取引の内容
                Me._trhkDtlList = (From item As T005_mnnyryk In _mnnyrykTbl
                                  Where (item.Trhk_br_mei = trhkBrMei AndAlso item.Trhk_ny_mei = trhkNyMei)
                                  Order By item.Org_kbn
                                  Select item.Trhk_dtl_mei).Distinct().ToList()

                ' The detail combo only offers details that share both this row's category and
                ' name, which narrows the choices one level below the name combo.
                For dtlIndex As Integer = 0 To Me._trhkDtlList.Count - 1
                    DirectCast(row.Cells("CmcTrhkDtlMei"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(Me._trhkDtlList(dtlIndex))
                Next
                row.Cells("CmcTrhkDtlMei").Value = _mnnyrykTbl(rowIndex).Trhk_dtl_mei

                '科目コード
                For kmkIndex As Integer = 0 To Me._knjkmkMstList.Count - 1
                    Dim cn As New KnjkmkMst
                    cn = Me._knjkmkMstList(kmkIndex)
                    DirectCast(row.Cells("CmcKrktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(cn.DisplayMember)
                    DirectCast(row.Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell).Items.Add(cn.DisplayMember)
                Next

                row.Cells("CmcKrktKmkCd").Value = krktKmkCd

                ' The name label shows the first match in _kmkList, or an empty string when the
                ' code is not in that filtered list.
                Dim kamokuMei_krkt() As String = _kmkList.Where(Function(m) m.Kmk_cd = krktKmkCd) _
                                                                .Select(Function(m) m.Kmk_nm).ToArray()
                If (kamokuMei_krkt.Length <> 0) Then
                    row.Cells("LbcKrktKmkMei").Value = kamokuMei_krkt(0)
                Else
                    row.Cells("LbcKrktKmkMei").Value = ""
                End If

                row.Cells("CmcKsktKmkCd").Value = ksktKmkCd

                Dim kamokuMei_kskt() As String = _kmkList.Where(Function(m) m.Kmk_cd = ksktKmkCd) _
                                                                .Select(Function(m) m.Kmk_nm).ToArray()
                If (kamokuMei_kskt.Length <> 0) Then
                    row.Cells("LbcKsktKmkMei").Value = kamokuMei_kskt(0)
                Else
                    row.Cells("LbcKsktKmkMei").Value = ""
                End If

                ' 隠し項目を設定

                row.Tag = New MultiRowTagInfoMnnyryk
                ' The Tag keeps the source template and marks the row as loaded and unchanged,
                ' which separates it from the blank entry row made by CreateNewRow.
                CType(row.Tag, MultiRowTagInfoMnnyryk).Mnnyryk = _mnnyrykTbl(rowIndex)
                CType(row.Tag, MultiRowTagInfoMnnyryk).IsChanged = False
                CType(row.Tag, MultiRowTagInfoMnnyryk).IsNewLine = False

            Next

            ' A blank entry row is added only below 999 rows. For example, 5 templates give
            ' RowCount 6 with the blank row numbered 6, while 999 templates give no blank row.
            If _mnnyrykTbl.Count < 999 Then
                Me.TblNyrykJrList.RowCount = _mnnyrykTbl.Count + 1
                ' 新規追加
                Dim row As GrapeCity.Win.MultiRow.Row = Me.TblNyrykJrList.Rows(_mnnyrykTbl.Count)
                row.Cells("LbcNo").Value = _mnnyrykTbl.Count + 1
                Me.CreateNewRow(row)


            End If

            ' Rows(0) always exists here: it is either the first loaded template or, when nothing
            ' was loaded, the blank entry row.
            Me.TblNyrykJrList.Rows(0).Selected = True

            Me.BtnEsc.Enabled = True
            ' F7 and Enter start disabled; the other function keys are enabled for the freshly
            ' loaded grid.
            Me.BtnF7.Enabled = False
            Me.BtnF10.Enabled = True
            Me.BtnF9.Enabled = True
            Me.BtnF1.Enabled = True
            Me.BtnF2.Enabled = True

            Me.BtnEnter.Enabled = False


            If TblNyrykJrList.RowCount > 0 Then
                ' The cursor goes to the number cell of the row stored in _selectRowNo by
                ' BtnEnter_Click, so a reload can return to that row.
                TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(_selectRowNo, "LbcNo")
            End If

            ' Paste, update mode and the deleted-blank-row flag are reset because this load
            ' replaces all grid content.
            _canPaste = False

            '更新モードを無し
            _isKousin = False

            '空行が削除されるどうかを初期化する
            _isKsonRowDeleted = False

            '画面ロード終了
            _isLoad = False

        Catch ex As Exception
            Throw ex
        Finally
            ' ログ終了処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            ' RemoveHandler has no effect when the handler is not attached, so removing before
            ' adding leaves exactly one subscription whether the load succeeded or failed.
            RemoveHandler Me.TblNyrykJrList.CellValueChanged, AddressOf TblNyrykJrList_CellValueChanged
            AddHandler Me.TblNyrykJrList.CellValueChanged, AddressOf TblNyrykJrList_CellValueChanged
        End Try

    End Sub

    ''' <summary>
    ''' 登録ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try

            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Focus moves to the button before the current row is read and the insert runs.
            Me.BtnEnter.Focus()


            ' The row index is stored before InsertMnnyryk so a later InitForm can put the cursor
            ' back on that row.
            _selectRowNo = TblNyrykJrList.CurrentRow.Index
            Dim insertResult As Boolean = InsertMnnyryk()
            ' A False result ends the click early; the Finally block still writes the end log.
            If Not insertResult Then
                Return
            End If

        Catch ex As Cylelix.BRA.Common.Common.BRASystemException
            ' Known system exceptions go straight to the shared handler, while any other exception
            ' below is logged as ZZM499E first.
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目マスタ存在チェック
    ''' </summary>
    ''' <param name="kmkCd"></param>
    ''' <remarks></remarks>
    Private Function CheckKmkCdExist(ByVal kmkCd As String) As Boolean
        ' Only the end of the method is logged, from the Finally block.
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Try

            '科目コードチェック
            Dim kmkList As List(Of T002_knjkmk) = (From knjkmk As T002_knjkmk In Me._knjkmkTbl _
                                                  Where knjkmk.Kmk_cd = kmkCd).ToList()

            ' On a miss, edit mode starts on the current cell without selecting text, before the
            ' caller moves the cursor.
            If (kmkList.Count = 0) Then
                Me.TblNyrykJrList.BeginEdit(False)
                Return False
            End If
            ' Any number of matching master rows counts as found, so duplicate codes still pass.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function


    ''' <summary>
    ''' 行チェック
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Function CheckOneLine(ByVal i As Integer) As Boolean

        ' Each check below returns False at the first failure after showing a message and moving
        ' the cursor, so later checks run only when all earlier ones passed.
        Dim methodName As String = MethodBase.GetCurrentMethod.Name
        Dim nichijouCommonPLayer As New NichijouCommonPLayer
        Dim jornalReportFlg As Boolean = False
        Dim nyknReportFlg As Boolean = False

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim row As GrapeCity.Win.MultiRow.Row
            row = Me.TblNyrykJrList.Rows(i)

            Dim trhkBrMei As String

            ' 取引の分類の必須チェック
            If row.Cells("CmcTrhkBrMei").FormattedValue Is Nothing OrElse Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(row.Cells("CmcTrhkBrMei").FormattedValue) = "" Then
                BRAMsgBox.Show(Me, "AZM000E", "取引の分類")
                '★フォーカスを取引の分類にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 2)
                ' BeginEdit(True) opens the category cell for editing with its text selected so
                ' the user can retype it.
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            Else
                ' The category value is stored only after it passes the required check.
                trhkBrMei = ConverNullToEmpty(row.Cells("CmcTrhkBrMei").FormattedValue)
            End If

            ' An empty name is allowed at this point; it is only an error together with an empty
            ' detail further down.
            Dim trhkNyMei As String = ConverNullToEmpty(row.Cells("CmcTrhkNyMei").FormattedValue)

            '取引の分類にサロゲート文字が存在している場合、エラーメッセージを返す
            Dim toriArray As String = ConverNullToEmpty(row.Cells("CmcTrhkBrMei").EditedFormattedValue)
            ' The surrogate checks read EditedFormattedValue, which is the text currently in the
            ' editor, while the required checks read FormattedValue.
            If (nichijouCommonPLayer.IsStringSurrogate(toriArray)) Then
                BRAMsgBox.Show(Me, "AZM022E")
                '★フォーカスを取引の分類にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcTrhkBrMei")
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            '取引の名称にサロゲート文字が存在している場合、エラーメッセージを返す
            Dim nyArray As String = ConverNullToEmpty(row.Cells("CmcTrhkNyMei").EditedFormattedValue)
            ' The name is checked for surrogate characters even when it is empty, since
            ' ConverNullToEmpty turns a null value into an empty string first.
            If (nichijouCommonPLayer.IsStringSurrogate(nyArray)) Then
                BRAMsgBox.Show(Me, "AZM022E")
                '★フォーカスを取引の名称にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcTrhkNyMei")
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            '取引の内容にサロゲート文字が存在している場合、エラーメッセージを返す
            Dim naiyoArray As String = ConverNullToEmpty(row.Cells("CmcTrhkDtlMei").EditedFormattedValue)
            ' The detail text gets the same surrogate check; the error message is the same for all
            ' three columns, and only the cursor position differs.
            If (nichijouCommonPLayer.IsStringSurrogate(naiyoArray)) Then
                BRAMsgBox.Show(Me, "AZM022E")
                '★フォーカスを取引の内容にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, "CmcTrhkDtlMei")
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            ' A row needs a name or a detail, or both, but not necessarily both.
            Dim trhkNaiyoCo As String = ConverNullToEmpty(row.Cells("CmcTrhkDtlMei").FormattedValue)

            '取引の名称も取引の内容もないの場合
            If String.IsNullOrEmpty(trhkNyMei) AndAlso String.IsNullOrEmpty(trhkNaiyoCo) Then
                BRAMsgBox.Show(Me, "AZM000E", "取引の内容")
                '★フォーカスを取引の内容にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 3)
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            ' 借方科目コードの必須チェック
            If row.Cells("CmcKrktKmkCd").FormattedValue Is Nothing OrElse Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(row.Cells("CmcKrktKmkCd").FormattedValue) = "" Then
                ' A debit code made only of spaces counts as missing here, because the value is
                ' trimmed before it is compared with an empty string.
                BRAMsgBox.Show(Me, "AZM000E", "借方科目コード")
                ' フォーカスを「借方科目コード」にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 5)
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            ' 貸方科目コードの必須チェック
            If row.Cells("CmcKsktKmkCd").FormattedValue Is Nothing OrElse Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(row.Cells("CmcKsktKmkCd").FormattedValue) = "" Then
                ' The credit code gets the same required check, with the cursor going to column 7
                ' instead of 5.
                BRAMsgBox.Show(Me, "AZM000E", "貸方科目コード")
                ' フォーカスを「貸方科目コード」にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 7)
                Me.TblNyrykJrList.BeginEdit(True)
                Return False
            End If

            ' Values reach this point only after the required checks above, so an empty code has
            ' already caused a return.
            Dim kamokuCodeKariValue As String = ConverNullToEmpty(row.Cells("CmcKrktKmkCd").FormattedValue)
            Dim kamokuCodeKashiValue As String = ConverNullToEmpty(row.Cells("CmcKsktKmkCd").FormattedValue)

            '「借方科目コード」が項目のマスタに存在するかをチェックする
            If Not "".Equals(kamokuCodeKariValue) AndAlso Me.CheckKmkCdExist(kamokuCodeKariValue) = False Then
                ' The message shows a 1-based row number to match the LbcNo column. For example,
                ' index 4 is shown as row 5. No BeginEdit call appears here, because
                ' CheckKmkCdExist already started editing.
                BRAMsgBox.Show(Me, "AZM029E", "借方科目コード", (i + 1).ToString())
                ' フォーカスを「借方科目コード」にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 5)
                Return False
            End If

            '「貸方科目コード」が項目のマスタに存在するかをチェックする
            If Not "".Equals(kamokuCodeKashiValue) AndAlso Me.CheckKmkCdExist(kamokuCodeKashiValue) = False Then
                ' The credit code is checked against the master only after the debit code passes,
                ' so at most one of these two messages is shown per call.
                BRAMsgBox.Show(Me, "AZM029E", "貸方科目コード", (i + 1).ToString())
                ' フォーカスを「貸方科目コード」にセット
                Me.TblNyrykJrList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(i, 7)
                Return False
            End If

            ' True means every check passed for row i.
            Return True

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function


#End Region

End Class
End Namespace
