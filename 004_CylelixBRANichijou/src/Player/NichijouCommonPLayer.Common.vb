Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Global.Cylelix.BRA.Nichijou.Player

    ''' <summary>
    ''' 日次共通Ｐレイヤー（科目コードコンボボックスの科目一覧、勘定科目の絞り込み条件）
    ''' </summary>
    ''' <remarks>
    ''' 科目の絞り込み条件は、直前に CheckOnHKCd で確認した科目コード・補助科目コードと比べる
    ''' （画面は借方・貸方それぞれ CheckOnHKCd の後に絞り込む）。
    ''' </remarks>
    Partial Public Class NichijouCommonPLayer

        ''' <summary>CheckOnHKCd で確認した科目コード</summary>
        Private _checkedKmkCd As String
        ''' <summary>CheckOnHKCd で確認した補助科目コード</summary>
        Private _checkedHjkmkCd As String

        ''' <summary>
        ''' 絞り込み対象の科目コード・補助科目コードを覚える
        ''' </summary>
        Private Sub SetCheckedKmk(ByVal kmkCd As String, ByVal hjkmkCd As String)
            ' The pair is shared state read by IsKmkCodeEqual and IsHjkmkCodeEqual. It must be set
            ' before those predicates run, and each call overwrites the last pair.
            _checkedKmkCd = kmkCd
            _checkedHjkmkCd = hjkmkCd
        End Sub

        ''' <summary>
        ''' 科目コードコンボボックスに設定する科目一覧を作成する（セッションの勘定科目・基本情報から）
        ''' </summary>
        ''' <returns>
        ''' 科目区分の見出し（【名称】、コードは空）、補助科目（科目コード 科目名 補助科目コード 補助科目名）、
        ''' 補助科目を持たない科目（科目コード 科目名）の順。補助科目は基本情報の入力補助区分が 2 なら使用回数の多い順。
        ''' </returns>
        Public Function InitKamokuCdCmb() As List(Of KnjkmkMst)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' A missing account table gives an empty list. The basic info may be Nothing and
                ' is checked before use.
                Dim knjkmkTbl As List(Of T002_knjkmk) = If(CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk)), New List(Of T002_knjkmk))
                Dim khnjhTbl As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                ' Rows are sorted by main code and then by account code. When the input-assist
                ' setting is 2, rows of the same account are ordered by use count, highest first,
                ' and then by sub-account code, so the parent row also takes its place by use
                ' count.
                Dim sorted As IOrderedEnumerable(Of T002_knjkmk) = knjkmkTbl.OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_cd)
                If khnjhTbl IsNot Nothing AndAlso khnjhTbl.Nyrkkhhjkmkhj_kbn = 2 Then
                    sorted = sorted.ThenByDescending(Function(k) k.Use_cnt)
                End If
                Dim knjkmkList As List(Of T002_knjkmk) = sorted.ThenBy(Function(k) k.Hj_kmk_cd).ToList()

                Dim newList As New List(Of KnjkmkMst)
                For Each knjkmk As T002_knjkmk In knjkmkList
                    Dim mst As New KnjkmkMst()
                    mst.KwdRomanMei = knjkmk.Kwd_roman_mei
                    mst.KwdKanaMei = knjkmk.Kwd_kana_mei
                    mst.knjTbl = knjkmk
                    ' A three-space sub code marks a category heading. It has empty codes, so
                    ' picking it selects no account.
                    If String.Equals(knjkmk.Kmk_sub_cd, "   ") Then
                        '見出し
                        mst.DisplayMember = "　【" & knjkmk.Kmk_mei & "】"
                        mst.KjkmkMei = ""
                        mst.KjkmkCd = ""
                        mst.HjkmkMei = ""
                        mst.HjkmkCd = ""
                    ElseIf Not String.Equals(knjkmk.Hj_kmk_cd, "   ") Then
                        '補助科目
                        Dim kmkCd As String = knjkmk.Kmk_cd
                        ' First throws unless the list holds the parent row (sub code "   ") for
                        ' every sub-account.
                        Dim kmkMei As String = (From k In knjkmkList Where k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = "   " Select k.Kmk_mei).First()
                        mst.DisplayMember = "　" & knjkmk.Kmk_cd & " " & kmkMei & " " & knjkmk.Hj_kmk_cd & " " & knjkmk.Kmk_mei
                        mst.KjkmkMei = kmkMei
                        mst.KjkmkCd = knjkmk.Kmk_cd
                        mst.HjkmkMei = knjkmk.Kmk_mei
                        mst.HjkmkCd = knjkmk.Hj_kmk_cd
                    ElseIf knjkmk.Hj_kmk_umu_kbn = 2 AndAlso Not String.Equals(knjkmk.Kmk_cd, "   ") Then
                        '補助科目を持たない科目
                        mst.DisplayMember = "　" & knjkmk.Kmk_cd & " " & knjkmk.Kmk_mei
                        mst.KjkmkMei = knjkmk.Kmk_mei
                        mst.KjkmkCd = knjkmk.Kmk_cd
                        mst.HjkmkMei = ""
                        mst.HjkmkCd = ""
                    Else
                        Continue For
                    End If
                    newList.Add(mst)
                Next
                Return newList
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' 借方科目の主科目（補助科目なし）か
        ''' </summary>
        Public Function IsKarikataKmkCodeEqual1(ByVal knjkmk As T002_knjkmk) As Boolean
            ' The debit and credit variants run the same check against the single stored pair, so
            ' the caller must set the pair for the side being filtered.
            Return IsKmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 貸方科目の主科目（補助科目なし）か
        ''' </summary>
        Public Function IsKashikataKmkCodeEqual1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsKmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 借方科目の補助科目か（補助科目コードの前後の空白は無視する）
        ''' </summary>
        Public Function IsKarikanaKmkEqualByLike1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsHjkmkCodeEqual(knjkmk)
        End Function

        ''' <summary>
        ''' 貸方科目の補助科目か（補助科目コードの前後の空白は無視する）
        ''' </summary>
        Public Function IsKashikanaKmkEqualByLike1(ByVal knjkmk As T002_knjkmk) As Boolean
            Return IsHjkmkCodeEqual(knjkmk)
        End Function

        Private Function IsKmkCodeEqual(ByVal knjkmk As T002_knjkmk) As Boolean
            ' The account code must match exactly, and the row's sub code must be blank after
            ' trimming, so only the parent row matches.
            Return knjkmk.Kmk_cd = _checkedKmkCd AndAlso "".Equals(NXStringUtil.Trim(knjkmk.Hj_kmk_cd))
        End Function

        Private Function IsHjkmkCodeEqual(ByVal knjkmk As T002_knjkmk) As Boolean
            ' Both sub codes are trimmed before comparing, so "999" and " 999" match. A blank
            ' stored sub code never matches, so a parent row cannot pass this test.
            Return knjkmk.Kmk_cd = _checkedKmkCd AndAlso
                NXStringUtil.Trim(knjkmk.Hj_kmk_cd) = NXStringUtil.Trim(_checkedHjkmkCd) AndAlso
                Not "".Equals(NXStringUtil.Trim(_checkedHjkmkCd))
        End Function
    End Class
End Namespace
