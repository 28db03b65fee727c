Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "定数・型"
    ''' <summary>事例の並び記号（コード区分）</summary>
    Private Const d_cd_kbnシステム制御1 As String = "D41"

    ''' <summary>仕訳事例一覧のセル位置</summary>
    Private Enum SwkjrListColumns
        ''' <summary>
        ''' Cell indexes of the debit and credit account-code cells within a row, matching the cells
        ''' named CmcKrktKmkCd and CmcKsktKmkCd.
        ''' </summary>
        CmcKrktKmkCd = 4
        CmcKsktKmkCd = 9
    End Enum

    ''' <summary>借方科目コード入力後の遅延処理</summary>
    Private Delegate Sub KariKmkCheck()
#End Region

#Region "イベント"
    ''' <summary>
    ''' 画面ロード時の処理
    ''' </summary>
    Private Sub IK01Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Session values are read first, because the account search below takes its filter
            ' flags from _khnjhTbl.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
            _snimtoGamenId = CStr(BRASession.GetAttribute("NCJ.NCJ_IF_SnimtoGamenId"))
            _selectedSwkjrList = CType(BRASession.GetAttribute("NCJ.NCJ_IF_SelectedSwkjrJh"), List(Of T003_swkjr))

            '科目情報の取得
            Dim flayer As New NichijouCommonFLayer
            ' _knjkmkTbl is the list later handed to the keyword dialog as KnjKmkList, so keyword
            ' search works only after this load.
            _knjkmkTbl = flayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "IK01")

            '取引分類の初期表示
            If CmbTrhkbr.SelectedIndex < 0 Then
                CmbTrhkbr.SelectedIndex = 0
            End If
            _Pre_CmbTrhkbr_Value = CmbTrhkbr.SelectedIndex

            UpdateTblSwkjrList()

            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 削除ボタン押下時の処理（新規行の削除）
    ''' </summary>
    Private Sub BtnF12_Click(sender As Object, e As EventArgs) Handles BtnF12.Click
        ' Reuses the row-menu delete path, so the confirmation, renumbering and save-button
        ' recompute all apply here too.
        RowEdit_EditRow("行削除")
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 一覧の仕訳事例を登録する
    ''' </summary>
    ''' <returns>登録した場合 True、入力エラーの場合 False</returns>
    Private Function UpdateSwkjr() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' There is no Catch, so an exception from the checks or the update reaches the caller
        ' after the end is logged.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Commits the cell being edited, because the loop reads Value rather than
            ' EditedFormattedValue.
            Me.TblSwkjrList.EndEdit()

            Dim swkjrList As New List(Of T003_swkjr)
            Dim swkjrNo As Integer = 0
            Dim subNo As Integer = 0
            For i As Integer = 0 To Me.TblSwkjrList.RowCount - 1
                Dim row As Row = Me.TblSwkjrList.Rows(i)
                Dim krKmkCd As String = ConverNullToEmpty(row.Cells("CmcKrktKmkCd").Value).Trim
                Dim ksKmkCd As String = ConverNullToEmpty(row.Cells("CmcKsktKmkCd").Value).Trim
                '未入力の新規行は登録しない
                If krKmkCd = "" AndAlso ksKmkCd = "" AndAlso ConverNullToEmpty(row.Cells("TbcKwdMei").Value) = "" _
                    AndAlso ConverNullToEmpty(row.Cells("TbcTkyMei").Value) = "" Then
                    Continue For
                End If
                ' A single failing row stops the whole save and returns False before anything is
                ' sent.
                If Not CheckOneLine(i) Then
                    Return False
                End If

                '番号欄が空白の行は前の行と同じ事例
                If ConverNullToEmpty(row.Cells("LbcNo").Value) <> "" OrElse swkjrNo = 0 Then
                    swkjrNo += 1
                    subNo = 0
                End If
                subNo += 1

                ' moto is the record loaded into the row's Tag. A row without a Tag gets Fkg_kbn
                ' 1, Swkjr_cnt 0 and tax classifications taken only from the combos.
                Dim moto As T003_swkjr = Nothing
                If row.Tag IsNot Nothing Then
                    moto = CType(row.Tag, MultiRowTagInfoSwkjr).Swkjr
                End If
                Dim swkjr As New T003_swkjr
                swkjr.Swkjr_no = swkjrNo
                swkjr.Swkjr_sub_no = subNo
                swkjr.Kwd_mei = ConverNullToEmpty(row.Cells("TbcKwdMei").Value)
                swkjr.Krkt_kmk_cd = krKmkCd
                swkjr.Krkt_hj_kmk_cd = HjKmkCd(row.Cells("TbcKrktHjKmkCd").Value)
                swkjr.Krkt_z_kbn = GetZKbn(row.Cells("CmcKrktZKbn"), If(moto Is Nothing, Nothing, moto.Krkt_z_kbn))
                swkjr.Tky_mei = ConverNullToEmpty(row.Cells("TbcTkyMei").Value)
                swkjr.Kskt_kmk_cd = ksKmkCd
                swkjr.Kskt_hj_kmk_cd = HjKmkCd(row.Cells("TbcKsktHjKmkCd").Value)
                swkjr.Kskt_z_kbn = GetZKbn(row.Cells("CmcKsktZKbn"), If(moto Is Nothing, Nothing, moto.Kskt_z_kbn))
                ' An Fkg_kbn of 0 is stored as 1. The pass below then raises grouped rows to 2.
                swkjr.Fkg_kbn = If(moto Is Nothing OrElse moto.Fkg_kbn = 0, 1, moto.Fkg_kbn)
                swkjr.Swk_kbn = _printSearchSwkKbn
                swkjr.Swkjr_cnt = If(moto Is Nothing, 0, moto.Swkjr_cnt)
                swkjr.Sishksnusr_mei = _khnjhTbl.Jgynusi_mei
                swkjrList.Add(swkjr)
            Next

            '同じ番号に複数行ある事例は複合
            For Each swkjr In swkjrList
                Dim no As Integer = swkjr.Swkjr_no
                If swkjrList.Where(Function(s) s.Swkjr_no = no).Count > 1 Then
                    swkjr.Fkg_kbn = 2
                End If
            Next

            '一覧に出していない事例も残す
            For Each hidden In _hiddenSwkjrList
                hidden.Swkjr_no += swkjrNo
                swkjrList.Add(hidden)
            Next

            Dim flayer As New IK01FLayer
            flayer.UpdateSwkjr(_printSearchSwkKbn, swkjrList)

            ' The grid is reloaded from the stored data, with the row selection reset to 0.
            _selectRowNo = 0
            UpdateTblSwkjrList()
            Return True
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 補助科目コード（補助科目なしは空白３桁）
    ''' </summary>
    Private Function HjKmkCd(value As Object) As String
        ' A blank or null sub-account code becomes three spaces. Example: "  " gives "   ", and "
        ' 01" gives "01".
        Dim cd As String = ConverNullToEmpty(value).Trim
        Return If(cd = "", "   ", cd)
    End Function

    ''' <summary>
    ''' 税区分コンボの値を税区分コードにする（入力できないセルは登録済みの値のまま）
    ''' </summary>
    Private Function GetZKbn(cell As Cell, motoZKbn As Byte?) As Byte?
        ' A read-only cell with no item keeps the stored value (Nothing for a new row). An
        ' editable empty cell stores Nothing, and any other item stores its IDNumber as a Byte.
        Dim item = TryCast(cell.Value, DisplayItem(Of ZeikubunCode))
        If cell.ReadOnly AndAlso item.IsEmpty() Then
            Return motoZKbn
        End If
        If item.IsEmpty() Then
            Return Nothing
        End If
        Return CByte(item.Value.IDNumber)
    End Function

    ''' <summary>
    ''' 貸方科目コードが空のときは、貸方の科目情報をクリアする
    ''' </summary>
    Private Sub 資金表枠設定()
        ' Acts on the current row, and does nothing when there is none.
        If Me.TblSwkjrList.CurrentRow Is Nothing Then
            Return
        End If
        ClearKmk(DirectCast(Me.TblSwkjrList.CurrentRow, Section).Index, "Kskt")
    End Sub

    ''' <summary>
    ''' 借方科目コードが空のときは、借方の科目情報をクリアする
    ''' </summary>
    Private Sub KariKmkCheck2(rowIndex As Integer)
        ClearKmk(rowIndex, "Krkt")
    End Sub

    ''' <summary>
    ''' 科目コードが空の場合、科目名・補助科目・税区分をクリアする
    ''' </summary>
    ''' <param name="rowIndex">行</param>
    ''' <param name="side">Krkt（借方）/ Kskt（貸方）</param>
    Private Sub ClearKmk(rowIndex As Integer, side As String)
        ' An index outside the grid is ignored.
        If rowIndex < 0 OrElse rowIndex >= Me.TblSwkjrList.RowCount Then
            Return
        End If
        Dim row As Row = Me.TblSwkjrList.Rows(rowIndex)
        ' Only a blank code, after trimming, clears the related cells. Any code present leaves the
        ' row untouched.
        If ConverNullToEmpty(row.Cells("Cmc" & side & "KmkCd").Value).Trim <> "" Then
            Return
        End If
        ' Cell names are built from side, so it must be "Krkt" or "Kskt". The sub-account cell is
        ' made read-only and the tax combo reset, just as 行クリア leaves them.
        row.Cells("Lbc" & side & "KmkMei").Value = ""
        row.Cells("Tbc" & side & "HjKmkCd").Value = ""
        row.Cells("Lbc" & side & "HjKmkMei").Value = ""
        row.Cells("Tbc" & side & "HjKmkCd").ReadOnly = True
        row.ComboBoxCell("Cmc" & side & "ZKbn").SelectComboItem(0)
    End Sub
#End Region

End Class
End Namespace
