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
                For Each mainCd As String In {"007", "008", "009", "010", "004", "005", "006"}
                    Dim isLeft As Boolean = (mainCd >= "007")
                    Dim rl As String = If(isLeft, "L", "R")
                    Dim kmks As List(Of T002_knjkmk) = knjkmkList.Where(Function(k) k.Kmk_main_cd = mainCd).ToList
                    If kmks.Count = 0 Then
                        Continue For
                    End If
                    Dim kbnMei As String = kmks(0).Kmk_mei
                    Dim kbnSum As Decimal = 0
                    Dim rows As New List(Of Object)
                    rows.Add(MakeHeaderRow(kbnMei, rl))
                    For Each kmk As T002_knjkmk In kmks.Where(Function(k) NXStringUtil.Trim(k.Kmk_cd) <> "")
                        rows.Add(kmk)
                        If IsMainKmk(kmk) Then
                            kbnSum += KbnZndk(kmk)
                        End If
                    Next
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
                    If isLeft Then
                        leftCount += 1
                        leftHjCount += 1
                    Else
                        rightCount += 1
                        rightHjCount += 1
                    End If
                Next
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
            Return NXStringUtil.Trim(kmk.Kmk_cd) <> "" AndAlso kmk.Hj_kmk_cd = "   "
        End Function

        ''' <summary>
        ''' 科目の残高（区分の貸借の向き、補助科目を含む）
        ''' </summary>
        Private Function KbnZndk(ByVal kmk As T002_knjkmk) As Decimal
            Dim krkt As Decimal = swkList.Where(Function(s) s.Krkt_kmk_cd = kmk.Kmk_cd).Sum(Function(s) s.Krkt_kmk_kngk.GetValueOrDefault) _
                + knjkmkList.Where(Function(k) k.Kmk_cd = kmk.Kmk_cd).Sum(Function(k) k.Krkt_kaiszndk_kngk.GetValueOrDefault)
            Dim kskt As Decimal = swkList.Where(Function(s) s.Kskt_kmk_cd = kmk.Kmk_cd).Sum(Function(s) s.Kskt_kmk_kngk.GetValueOrDefault) _
                + knjkmkList.Where(Function(k) k.Kmk_cd = kmk.Kmk_cd).Sum(Function(k) k.Kskt_kaiszndk_kngk.GetValueOrDefault)
            If FskKbnChecker.Check(kmk) = 2 Then
                Return kskt - krkt
            End If
            Return krkt - kskt
        End Function

        ''' <summary>
        ''' リストの index 行の左（右）側に、見出し・フッター行（PAB06Data）または科目（T002_knjkmk）を置く
        ''' </summary>
        Private Sub PutRow(ByVal list As List(Of PAB06Data), ByVal index As Integer, ByVal item As Object, ByVal isLeft As Boolean)
            PadRows(list, index)
            Dim kmk As T002_knjkmk = TryCast(item, T002_knjkmk)
            If isLeft Then
                If kmk Is Nothing Then
                    list.Add(DirectCast(item, PAB06Data))
                Else
                    Dim row As New PAB06Data
                    MakeDetailRowLeft(row, kmk)
                    list.Add(row)
                End If
                Return
            End If
            Dim newRcFlg As Boolean = (index >= list.Count)
            If kmk IsNot Nothing Then
                Dim row As PAB06Data = If(newRcFlg, New PAB06Data, list(index))
                MakeDetailRowRight(row, kmk, newRcFlg)
                If newRcFlg Then
                    list.Add(row)
                End If
            ElseIf newRcFlg Then
                list.Add(DirectCast(item, PAB06Data))
            Else
                Dim piece As PAB06Data = DirectCast(item, PAB06Data)
                list(index).KmkCdRight = piece.KmkCdRight
                list(index).KmkMeiRight = piece.KmkMeiRight
                list(index).KgkRight = piece.KgkRight
                list(index).RowTagRight = piece.RowTagRight
            End If
        End Sub

        ''' <summary>
        ''' リストを count 行まで空白行で埋める
        ''' </summary>
        Private Sub PadRows(ByVal list As List(Of PAB06Data), ByVal count As Integer)
            While list.Count < count
                Dim row As New PAB06Data
                row.RowTagLeft = 1
                row.RowTagRight = 1
                list.Add(row)
            End While
        End Sub
#End Region

    End Class

End Namespace
