Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common

Namespace Player

    ''' <summary>
    ''' 左右2列の帳票データ（PAB06Data：損益計算書 CE01・貸借対照表 CF01）の行を組み立てる
    ''' </summary>
    Friend Module PAB06Rows

        ''' <summary>
        ''' 科目の残高（開始残高と仕訳の合計）。貸方科目は貸方－借方、借方科目は借方－貸方
        ''' </summary>
        Friend Function KbnZndk(ByVal kmk As T002_knjkmk, ByVal swkList As List(Of T001_swk), ByVal knjkmkList As List(Of T002_knjkmk)) As Decimal
            ' Entries are matched on the account code alone, and the opening balances of every row
            ' with that code (sub-accounts included) are added. Missing amounts count as 0.
            Dim krkt As Decimal = swkList.Where(Function(s) s.Krkt_kmk_cd = kmk.Kmk_cd).Sum(Function(s) s.Krkt_kmk_kngk.GetValueOrDefault) _
                + knjkmkList.Where(Function(k) k.Kmk_cd = kmk.Kmk_cd).Sum(Function(k) k.Krkt_kaiszndk_kngk.GetValueOrDefault)
            Dim kskt As Decimal = swkList.Where(Function(s) s.Kskt_kmk_cd = kmk.Kmk_cd).Sum(Function(s) s.Kskt_kmk_kngk.GetValueOrDefault) _
                + knjkmkList.Where(Function(k) k.Kmk_cd = kmk.Kmk_cd).Sum(Function(k) k.Kskt_kaiszndk_kngk.GetValueOrDefault)
            ' Example: debit total 300 and credit total 500 give 200 when the check returns 2, and
            ' −200 otherwise.
            If FskKbnChecker.Check(kmk) = 2 Then
                Return kskt - krkt
            End If
            Return krkt - kskt
        End Function

        ''' <summary>
        ''' リストの index 行の左（右）側に、見出し・フッター行（PAB06Data）または科目（T002_knjkmk）を置く。
        ''' 科目の行は画面の makeLeft / makeRight で編集する
        ''' </summary>
        Friend Sub PutRow(ByVal list As List(Of PAB06Data), ByVal index As Integer, ByVal item As Object, ByVal isLeft As Boolean,
                          ByVal makeLeft As Action(Of PAB06Data, T002_knjkmk),
                          ByVal makeRight As Action(Of PAB06Data, T002_knjkmk, Boolean))
            ' Padding first guarantees the list has at least index rows before either side is
            ' placed.
            PadRows(list, index)
            Dim kmk As T002_knjkmk = TryCast(item, T002_knjkmk)
            ' Left items are always appended, so a left item lands at index only when the list
            ' holds exactly index rows after padding.
            If isLeft Then
                If kmk Is Nothing Then
                    list.Add(DirectCast(item, PAB06Data))
                Else
                    Dim row As New PAB06Data
                    makeLeft(row, kmk)
                    list.Add(row)
                End If
                Return
            End If
            ' After padding, a new row is needed only when index equals the row count. Example: 3
            ' rows and index 3 give a new row.
            Dim newRcFlg As Boolean = (index >= list.Count)
            If kmk IsNot Nothing Then
                Dim row As PAB06Data = If(newRcFlg, New PAB06Data, list(index))
                makeRight(row, kmk, newRcFlg)
                If newRcFlg Then
                    list.Add(row)
                End If
            ElseIf newRcFlg Then
                list.Add(DirectCast(item, PAB06Data))
            Else
                ' Only the four right-side fields are copied into the existing row, so its left
                ' half is kept.
                Dim piece As PAB06Data = DirectCast(item, PAB06Data)
                list(index).KmkCdRight = piece.KmkCdRight
                list(index).KmkMeiRight = piece.KmkMeiRight
                list(index).KgkRight = piece.KgkRight
                list(index).RowTagRight = piece.RowTagRight
            End If
        End Sub

        ''' <summary>
        ''' リストを count 行まで空白行（行区分 1）で埋める
        ''' </summary>
        Friend Sub PadRows(ByVal list As List(Of PAB06Data), ByVal count As Integer)
            ' Filler rows mark both sides with tag 1.
            While list.Count < count
                Dim row As New PAB06Data
                row.RowTagLeft = 1
                row.RowTagRight = 1
                list.Add(row)
            End While
        End Sub
    End Module
End Namespace
