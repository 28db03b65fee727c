Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class CF01Form

#Region " 区分 "
    ''' <summary>
    ''' 行区分（PAB06Data.RowTagLeft / RowTagRight、行の Tag の各桁）
    ''' </summary>
    Private Enum RowKbn
        ''' <summary>見出し行</summary>
        Header = 0
        ''' <summary>科目行（補助科目なし）・空白行</summary>
        Sub1 = 1
        ''' <summary>科目行（補助科目あり）</summary>
        Sub2 = 2
        ''' <summary>補助科目行</summary>
        Sub4 = 4
        ''' <summary>フッター（区分計）行</summary>
        Footer = 5
        ''' <summary>反対側に科目のない行</summary>
        Sub6 = 6
        ''' <summary>合計行</summary>
        Total = 7
    End Enum

    ''' <summary>
    ''' 決算書区分（FskKbnChecker.Check の値、科目の Fsk_kbn）
    ''' </summary>
    Private Enum FskKbn As Byte
        ''' <summary>借方科目</summary>
        B = 1
        ''' <summary>貸方科目</summary>
        P = 2
    End Enum

    ''' <summary>
    ''' 補助科目有無区分（科目の Hj_kmk_umu_kbn）
    ''' </summary>
    Private Enum SubKmkKbn
        ''' <summary>補助科目あり</summary>
        Exist = 1
    End Enum
#End Region

#Region " テーブル更新 "
    ''' <summary>
    ''' 貸借対照表リスト更新
    ''' </summary>
    ''' <remarks>
    ''' 左に資産（科目区分 001）、右に負債（002）と純資産（003）を並べる。各区分は見出し行、科目行（補助科目行）、
    ''' 区分計行からなり、純資産の区分計の前に当期利益（損益科目 004～010 の収益－費用）を置く。
    ''' tmpTblkskrList は補助科目行を含み、tmpTblkskrHjList は含まない。
    ''' </remarks>
    Private Sub UpdateTblkskrList()

        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            '科目マスタ検索
            knjkmkList = New NichijouCommonFLayer().SearchKnjkmkList(khnjhTbl.Gysh_kbn, khnjhTbl.Fdsnchntikng_flg, _
                                                                       khnjhTbl.Nogykng_flg, khnjhTbl.Szgenkaksn_flg, "CF01")

            ' Both tables, the sub-account counters and the asset and liability/net-assets sums
            ' are reset so each call rebuilds from scratch.
            tmpTblkskrList = New List(Of PAB06Data)
            tmpTblkskrHjList = New List(Of PAB06Data)
            rcHjCountLeft = 0
            rcHjCountRight = 0
            sisanSum = 0
            fsshSum = 0

            '当期利益（収益－費用）
            tkReki = 0
            ' Profit adds credit-side (P) P/L accounts and subtracts debit-side ones. For example,
            ' sales of 1,000 and expenses of 600 give 400. Sub-account rows are excluded so
            ' nothing is counted twice.
            For Each kmk As T002_knjkmk In knjkmkList.Where(Function(k) k.Kmk_main_cd >= "004" AndAlso IsMainKmk(k))
                tkReki += KbnZndk(kmk) * If(FskKbnChecker.Check(kmk) = FskKbn.P, 1D, -1D)
            Next

            Dim leftCount As Integer = 0
            Dim rightCount As Integer = 0
            Dim leftHjCount As Integer = 0
            Dim rightHjCount As Integer = 0
            For Each mainCd As String In {"001", "002", "003"}
                ' Only assets ("001") go on the left. Liabilities and net assets share the right.
                Dim isLeft As Boolean = ("001" = mainCd)
                Dim rl As String = If(isLeft, "L", "R")
                Dim kmks As List(Of T002_knjkmk) = knjkmkList.Where(Function(k) k.Kmk_main_cd = mainCd).ToList
                ' An empty section is skipped with no header, footer or gap.
                If kmks.Count = 0 Then
                    Continue For
                End If
                Dim kbnMei As String = kmks(0).Kmk_mei
                Dim kbnSum As Decimal = 0
                Dim rows As New List(Of Object)
                rows.Add(MakeHeaderRow(kbnMei, rl))
                For Each kmk As T002_knjkmk In kmks.Where(Function(k) NXStringUtil.Trim(k.Kmk_cd) <> "")
                    rows.Add(kmk)
                    ' Only account rows add to the section sum. Sub-account rows are listed but
                    ' not added.
                    If IsMainKmk(kmk) Then
                        kbnSum += KbnZndk(kmk)
                    End If
                Next
                ' The profit row goes after the net-assets accounts and before the footer, and it
                ' is included in that section's sum. For example, accounts totalling 5,000 plus
                ' profit of 400 give a footer of 5,400.
                If "003" = mainCd Then
                    Dim riekiRow As New PAB06Data
                    riekiRow.KmkMeiRight = "当期利益"
                    riekiRow.KgkRight = Convert.ToString(tkReki)
                    ' The left tag Sub6 marks that this row has nothing opposite it on the assets
                    ' side.
                    riekiRow.RowTagRight = RowKbn.Sub1
                    riekiRow.RowTagLeft = RowKbn.Sub6
                    rows.Add(riekiRow)
                    kbnSum += tkReki
                End If
                rows.Add(MakeFooterRow(kbnMei & "　計", NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kbnSum), rl))
                ' The assets total sits on the left, and liabilities plus net assets accumulate on
                ' the right.
                If isLeft Then
                    sisanSum += kbnSum
                Else
                    fsshSum += kbnSum
                End If

                '補助科目行を含むリストと含まないリストに並べる
                For Each item As Object In rows
                    Dim kmk As T002_knjkmk = TryCast(item, T002_knjkmk)
                    Dim isHj As Boolean = kmk IsNot Nothing AndAlso Not IsMainKmk(kmk)
                    If isLeft Then
                        PutRow(tmpTblkskrList, leftCount, item, True)
                        leftCount += 1
                        If Not isHj Then
                            PutRow(tmpTblkskrHjList, leftHjCount, item, True)
                            leftHjCount += 1
                        End If
                    Else
                        PutRow(tmpTblkskrList, rightCount, item, False)
                        rightCount += 1
                        If Not isHj Then
                            PutRow(tmpTblkskrHjList, rightHjCount, item, False)
                            rightHjCount += 1
                        End If
                    End If
                Next
                '負債と純資産の間の空白行
                If "002" = mainCd Then
                    rightCount += 1
                    rightHjCount += 1
                End If
            Next
            PadRows(tmpTblkskrList, Math.Max(leftCount, rightCount))
            PadRows(tmpTblkskrHjList, Math.Max(leftHjCount, rightHjCount))

            '左右の最終行の後の空白行
            OutputSpaceColumn(rightCount, leftCount)

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 科目行（補助科目行でない）か
    ''' </summary>
    Private Shared Function IsMainKmk(ByVal kmk As T002_knjkmk) As Boolean
        ' An account row has a non-blank code and Hj_kmk_cd equal to exactly three spaces. Any
        ' other value marks a sub-account row.
        Return NXStringUtil.Trim(kmk.Kmk_cd) <> "" AndAlso kmk.Hj_kmk_cd = "   "
    End Function

    Private Function KbnZndk(ByVal kmk As T002_knjkmk) As Decimal
        ' This delegates to PAB06Rows using this form's journal and account master lists.
        Return PAB06Rows.KbnZndk(kmk, swkList, knjkmkList)
    End Function

    Private Sub PutRow(ByVal list As List(Of PAB06Data), ByVal index As Integer, ByVal item As Object, ByVal isLeft As Boolean)
        ' The shared placement logic gets this form's left and right detail-row builders.
        PAB06Rows.PutRow(list, index, item, isLeft, Sub(row, kmk) MakeDetailRowLeft(row, kmk), Sub(row, kmk, newRcFlg) MakeDetailRowRight(row, kmk, newRcFlg))
    End Sub
#End Region

End Class
End Namespace
