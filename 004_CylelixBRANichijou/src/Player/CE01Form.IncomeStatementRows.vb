Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player

    Partial Public Class CE01Form

#Region "テーブル更新"
        ''' <summary>
        ''' 損益計算書リスト更新
        ''' </summary>
        ''' <remarks>
        ''' 左に費用（科目区分 007～010）、右に収益（004～006）を並べる。各区分は見出し行、科目行（補助科目行）、
        ''' 区分計行からなる。当期利益は収益計－費用計、左の合計は費用計＋当期利益、右の合計は収益計。
        ''' tblSekiKssKmkList は補助科目行を含み、tblSekiKssKmkHjList は含まない。
        ''' </remarks>
        ''' <histories>
        ''' </histories>
        Private Sub UpdateTblSekssList()
            Dim currentMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_START")

                '基本情報と科目マスタ
                khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                knjkmkList = New NichijouCommonFLayer().SearchKnjkmkList(khnjhTbl.Gysh_kbn, khnjhTbl.Fdsnchntikng_flg, _
                                                                           khnjhTbl.Nogykng_flg, khnjhTbl.Szgenkaksn_flg, "CE01")

                ' Both lists, the sub-account counters and the revenue sum are reset so the tables
                ' are rebuilt from scratch.
                tblSekiKssKmkList = New List(Of PAB06Data)
                tblSekiKssKmkHjList = New List(Of PAB06Data)
                rcHjCountLeft = 0
                rcHjCountRight = 0
                Dim hiyo As Decimal = 0
                syuekiSum = 0

                Dim leftCount As Integer = 0
                Dim rightCount As Integer = 0
                Dim leftHjCount As Integer = 0
                Dim rightHjCount As Integer = 0
                ' Expense sections (the "007" and later codes in this list) are placed on the
                ' left, and revenue sections on the right.
                For Each mainCd As String In {"007", "008", "009", "010", "004", "005", "006"}
                    Dim isLeft As Boolean = (mainCd >= "007")
                    Dim rl As String = If(isLeft, "L", "R")
                    Dim kmks As List(Of T002_knjkmk) = knjkmkList.Where(Function(k) k.Kmk_main_cd = mainCd).ToList
                    ' A section with no master rows is skipped entirely, with no header, footer or
                    ' blank row.
                    If kmks.Count = 0 Then
                        Continue For
                    End If
                    ' The first master row of the section supplies the section name used in the
                    ' header and footer.
                    Dim kbnMei As String = kmks(0).Kmk_mei
                    Dim kbnSum As Decimal = 0
                    Dim rows As New List(Of Object)
                    rows.Add(MakeHeaderRow(kbnMei, rl))
                    ' Rows with a blank code (the section heading) are left out. Both account and
                    ' sub-account rows are kept for display.
                    For Each kmk As T002_knjkmk In kmks.Where(Function(k) NXStringUtil.Trim(k.Kmk_cd) <> "")
                        rows.Add(kmk)
                        ' Only account rows add to the section sum. Sub-account rows are listed
                        ' but not added.
                        If IsMainKmk(kmk) Then
                            kbnSum += KbnZndk(kmk)
                        End If
                    Next
                    ' The footer shows kbnSum formatted by the NXNumberFormat pattern.
                    rows.Add(MakeFooterRow(kbnMei & "　計", NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", kbnSum), rl))
                    If isLeft Then
                        hiyo += kbnSum
                    Else
                        syuekiSum += kbnSum
                    End If

                    '補助科目行を含むリストと含まないリストに並べる（区分の間は空白行）
                    For Each item As Object In rows
                        Dim kmk As T002_knjkmk = TryCast(item, T002_knjkmk)
                        Dim isHj As Boolean = kmk IsNot Nothing AndAlso Not IsMainKmk(kmk)
                        If isLeft Then
                            PutRow(tblSekiKssKmkList, leftCount, item, True)
                            leftCount += 1
                            If Not isHj Then
                                PutRow(tblSekiKssKmkHjList, leftHjCount, item, True)
                                leftHjCount += 1
                            End If
                        Else
                            PutRow(tblSekiKssKmkList, rightCount, item, False)
                            rightCount += 1
                            If Not isHj Then
                                PutRow(tblSekiKssKmkHjList, rightHjCount, item, False)
                                rightHjCount += 1
                            End If
                        End If
                    Next
                    ' One index is skipped after each section, leaving a blank row before the next
                    ' section on that side.
                    If isLeft Then
                        leftCount += 1
                        leftHjCount += 1
                    Else
                        rightCount += 1
                        rightHjCount += 1
                    End If
                Next
                ' The pad length is the longer side's count minus the gap step that was added
                ' after that side's last section.
                PadRows(tblSekiKssKmkList, Math.Max(leftCount, rightCount) - 1)
                PadRows(tblSekiKssKmkHjList, Math.Max(leftHjCount, rightHjCount) - 1)

                '当期利益と合計
                tkReki = syuekiSum - hiyo
                hySum = hiyo + tkReki

                '左右の最終行の後の空白行
                OutputSpaceColumn(rightCount, leftCount)

            Catch ex As Exception
                Throw
            Finally
                Me._logger.WriteInfoLog(currentMethodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 科目行（補助科目行でない）か
        ''' </summary>
        Private Shared Function IsMainKmk(ByVal kmk As T002_knjkmk) As Boolean
            ' An account row has a non-blank code and Hj_kmk_cd equal to exactly three spaces. Any
            ' other Hj_kmk_cd marks a sub-account row.
            Return NXStringUtil.Trim(kmk.Kmk_cd) <> "" AndAlso kmk.Hj_kmk_cd = "   "
        End Function

        Private Function KbnZndk(ByVal kmk As T002_knjkmk) As Decimal
            ' This delegates to PAB06Rows with this form's journal and account master lists.
            Return PAB06Rows.KbnZndk(kmk, swkList, knjkmkList)
        End Function

        Private Sub PutRow(ByVal list As List(Of PAB06Data), ByVal index As Integer, ByVal item As Object, ByVal isLeft As Boolean)
            ' The form's own left and right detail-row builders are passed in, so the shared
            ' placement logic fills rows in this screen's layout.
            PAB06Rows.PutRow(list, index, item, isLeft, Sub(row, kmk) MakeDetailRowLeft(row, kmk), Sub(row, kmk, newRcFlg) MakeDetailRowRight(row, kmk, newRcFlg))
        End Sub
#End Region

    End Class

End Namespace
