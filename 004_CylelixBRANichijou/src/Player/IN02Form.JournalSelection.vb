Imports GrapeCity.Win.MultiRow
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class IN02Form

#Region "定数定義"
    ''' <summary>家事按分仕訳の借方（事業主貸）</summary>
    Private Const KMK_CD_JIGYONUSHIKASHI As String = "191"
#End Region

#Region "画面ロード"
    ''' <summary>
    ''' 起動時の設定処理（家事按分の設定から作成できる振替仕訳を一覧に表示し、すべて選択する）
    ''' </summary>
    ''' <remarks>按分設定１件を１伝票とし、税率ごとの金額を伝票の行とする。</remarks>
    Private Sub IN02Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim commonFLayer As New NichijouCommonFLayer()
        Try
            _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

            ' Both the header and the account list come from the session, where IN01Form_Load
            ' stores the list under NCJ.IF_KnjkmkTbl.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _knjkmkTbl = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            _kjbnKnjkmkTbl = _knjkmkTbl
            ' Journals span Kaikkknstr_date to Kaikkknend_date, and CDate requires both to hold
            ' dates.
            _swkTbl = commonFLayer.SearchSwkList(CDate(_khnjhTbl.Kaikkknstr_date), CDate(_khnjhTbl.Kaikkknend_date), "IN02")
            ' Code list 005 is used by index: 0 for a single journal and 1 for a compound journal.
            _fkgKbnCdTbl = commonFLayer.SearchCdList("005", "IN02")

            Dim in02FLayer As New IN02FLayer(_khnjhTbl, _kjbnKnjkmkTbl, _swkTbl)
            ' Each tuple holds a setting, an amount, a tax category and a description suffix, and
            ' one setting can yield several tuples.
            Dim seiseiList As List(Of Tuple(Of T008_kjbn, Decimal, Byte?, String)) = in02FLayer.GetKajianbunShiwakeSeiseiList()

            TblKjAnbnSwkKktiList.Rows.Clear()
            ' RowCount is set only when there are tuples, so an empty list leaves the grid empty.
            If seiseiList.Count > 0 Then
                TblKjAnbnSwkKktiList.RowCount = seiseiList.Count
            End If

            Dim no As Integer = 0
            Dim preKjanbknrNo As Integer? = Nothing
            For i As Integer = 0 To seiseiList.Count - 1
                Dim kjbn As T008_kjbn = seiseiList(i).Item1
                ' The display number increases only when Kjanbknr_no changes from the previous
                ' tuple. For example, management numbers 3, 3, 5 give numbers 1, 1, 2, so tuples
                ' of one setting must be adjacent.
                If Not preKjanbknrNo.HasValue OrElse preKjanbknrNo.Value <> kjbn.Kjanbknr_no Then
                    no += 1
                    preKjanbknrNo = kjbn.Kjanbknr_no
                End If
                Dim kjanbknrNo As Integer = kjbn.Kjanbknr_no
                ' A setting counts as compound when more than one tuple in the whole list shares
                ' its management number.
                Dim isFukugo As Boolean = seiseiList.Where(Function(t) t.Item1.Kjanbknr_no = kjanbknrNo).Count() > 1

                '事業主貸／按分する科目
                Dim swk As New IN02ToBA01SwkData()
                swk.KjanbknrNo = kjbn.Kjanbknr_no
                swk.No = no
                ' The debit side is always 191 with a blank sub-account, the credit side is the
                ' allocated account, and both sides carry the same amount.
                swk.Krkt_kmk_cd = KMK_CD_JIGYONUSHIKASHI
                swk.Krkt_hj_kmk_cd = "   "
                swk.Krkt_kmk_kngk = seiseiList(i).Item2
                swk.Kskt_kmk_cd = kjbn.Kmk_cd
                swk.Kskt_hj_kmk_cd = kjbn.Hj_kmk_cd
                swk.Kskt_kmk_kngk = seiseiList(i).Item2
                swk.Kskt_z_kbn = seiseiList(i).Item3
                ' Trim drops the trailing space when the suffix is empty, leaving "家事按分".
                swk.Tky_mei = ("家事按分 " & seiseiList(i).Item4).Trim()

                Dim row As Row = TblKjAnbnSwkKktiList.Rows(i)
                row.Tag = swk
                row.Cells("LbcNo").Value = CStr(no)
                row.Cells("LbcKrktKmkCd").Value = swk.Krkt_kmk_cd
                ' The lookup compares sub codes exactly, so "   " must match the stored form.
                row.Cells("LbcKrktKmkMei").Value = GetKmkMei(swk.Krkt_kmk_cd, "   ")
                row.Cells("LbcKrktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", seiseiList(i).Item2)
                row.Cells("LbcTkyMei").Value = swk.Tky_mei
                row.Cells("LbcKsktKmkCd").Value = swk.Kskt_kmk_cd
                row.Cells("LbcKsktKmkMei").Value = GetKmkMei(swk.Kskt_kmk_cd, "   ")
                ' Sub-account cells are filled only when the code is non-blank after trimming.
                If Not "".Equals(NXStringUtil.Trim(swk.Kskt_hj_kmk_cd)) Then
                    row.Cells("LbcKsktHjKmkCd").Value = swk.Kskt_hj_kmk_cd
                    row.Cells("LbcKsktHjKmkMei").Value = GetKmkMei(swk.Kskt_kmk_cd, swk.Kskt_hj_kmk_cd)
                End If
                row.Cells("LbcKsktMoney").Value = NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", seiseiList(i).Item2)
                If swk.Kskt_z_kbn.HasValue Then
                    row.Cells("LbcKsktZKbn").Value = ZeikubunCode.Create(swk.Kskt_z_kbn).DisplayFullName
                End If
                '単一仕訳・複合仕訳（コード区分 005）
                row.Cells("LbcFkgKbn").Value = _fkgKbnCdTbl(If(isFukugo, 1, 0)).Out_cd
            Next

            '選択状態に設定
            _isBtnF9Click = True
            For i As Integer = 0 To TblKjAnbnSwkKktiList.RowCount - 1
                TblKjAnbnSwkKktiList.Rows(i).Selected = True
            Next
            _isBtnF9Click = False

            ' Enter needs at least one row, and the clear-all button appears only with two or more
            ' rows.
            BtnEnter.Enabled = TblKjAnbnSwkKktiList.RowCount > 0
            If TblKjAnbnSwkKktiList.RowCount > 1 Then
                BtnF9.Visible = True
                BtnF9.Caption = "全解除"
            Else
                BtnF9.Visible = False
            End If
            TblKjAnbnSwkKktiList.Focus()
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(mName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 科目名（補助科目コード "   " は勘定科目そのもの）
    ''' </summary>
    Private Function GetKmkMei(ByVal kmkCd As String, ByVal hjKmkCd As String) As String
        Dim kmk As T002_knjkmk = _knjkmkTbl.FirstOrDefault(Function(k) k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = hjKmkCd)
        Return If(kmk Is Nothing, "", kmk.Kmk_mei)
    End Function
#End Region

#Region "Myイベント"
    ''' <summary>
    ''' 確定ボタン押下処理（選んだ仕訳を決算整理仕訳入力に渡して閉じる）
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
            ' EndEdit commits any pending edit before the selection is read.
            TblKjAnbnSwkKktiList.EndEdit()
            Dim selectedList As New List(Of IN02ToBA01SwkData)
            For i As Integer = 0 To TblKjAnbnSwkKktiList.RowCount - 1
                If TblKjAnbnSwkKktiList.Rows(i).Selected Then
                    ' The Tag holds the journal built at load, so the list follows the grid's row
                    ' order.
                    selectedList.Add(CType(TblKjAnbnSwkKktiList.Rows(i).Tag, IN02ToBA01SwkData))
                End If
            Next
            ' With nothing selected, the dialog stays open and the session is left unchanged.
            If selectedList.Count = 0 Then
                Return
            End If
            ' The selected journals and the button flag go into the session for the receiving
            ' screen before the dialog closes.
            BRASession.SetAttribute("NCJ.IF_IN02ToBA01SwkList", selectedList)
            BRASession.SetAttribute("NCJ.IF_BA01ButtonKbnFlag", "確定")
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(mName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
