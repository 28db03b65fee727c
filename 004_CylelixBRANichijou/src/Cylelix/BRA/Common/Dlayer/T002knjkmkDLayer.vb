Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T002_knjkmk のD層
    ''' </summary>
    Public Class T002knjkmkDLayer
        Inherits DLayerBase(Of T002_knjkmk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' As in the other D layers, construction only forwards the screen ID and transaction
            ' to the base class.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 付加情報：科目名称（借方・貸方・補助科目の名称は行の科目名称）、税区分（消費税区分）、
        ''' キーワード（科目コードとカナ）、補助科目の区分（補助科目コードが空白の行は科目そのもの）、
        ''' 預金区分（当座預金・普通預金・定期預金・その他の預金とその補助科目）、補助科目種別（補助科目有無区分。1:補助科目有り）
        ''' </summary>
        Protected Overrides ReadOnly Property SelectColumns As String
            Get
                ' The aliases are appended after "*", so every stored column is still read.
                ' kari_kmk_mei, kasi_kmk_mei, hjkmk_mei and hj_kmk_mei are all copies of kmk_mei.
                ' ISNULL stops kmk_cd_kana from becoming NULL when kwd_kana_mei is NULL, since
                ' concatenating with NULL yields NULL; a code with no kana then gives the code
                ' alone. gamenkbn and hkmk_code_kbn are always opposites: a hj_kmk_cd of only
                ' spaces trims to '' and gives 1 and 0, a non-blank or NULL one gives 0 and 1.
                ' yiknkbn_flg is 1 only for the four listed kmk_cd values.
                Return "*, kmk_mei AS kari_kmk_mei, kmk_mei AS kasi_kmk_mei, kmk_mei AS hjkmk_mei, kmk_mei AS hj_kmk_mei, shhz_kbn AS zeikbn_cd, " &
                    "kmk_cd || ISNULL(kwd_kana_mei, '') AS kmk_cd_kana, CASE WHEN RTRIM(hj_kmk_cd) = '' THEN 1 ELSE 0 END AS gamenkbn, CASE WHEN RTRIM(hj_kmk_cd) = '' THEN 0 ELSE 1 END AS hkmk_code_kbn, " &
                    "CASE WHEN kmk_cd IN ('101', '102', '103', '104') THEN 1 ELSE 0 END AS yiknkbn_flg, hj_kmk_umu_kbn AS hj_kmk_cd_shu"
            End Get
        End Property

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT002knjkmk(ByVal p As T002knjkmkDLayer_InsertT002knjkmkIn)
            ' Only the wrapped entity is passed on; none of the derived columns above are computed
            ' here.
            InsertEntity(p.T002_knjkmk)
        End Sub

        ''' <summary>
        ''' キー（大分類・中分類・科目・補助科目コード）で1件取得する（無ければ Nothing）
        ''' </summary>
        Public Function SelectT002knjkmk(ByVal p As T002knjkmkDLayer_SelectT002knjkmkIn) As T002knjkmkDLayer_SelectT002knjkmkOut
            ' All four code columns are compared, so a row with the same Kmk_cd under another
            ' Kmk_main_cd or Kmk_sub_cd does not match.
            Dim w = Eq("Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", p.Kmk_main_cd, p.Kmk_sub_cd, p.Kmk_cd, p.Hj_kmk_cd)
            ' SelectOne takes the same condition and parameters as the list queries but returns a
            ' single entity instead of a list.
            Return New T002knjkmkDLayer_SelectT002knjkmkOut With {.T002_knjkmk = SelectOne(w.Item1, w.Item2)}
        End Function

        ''' <summary>
        ''' Kurors_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk01List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk01ListIn) As T002knjkmkDLayer_SelectT002knjkmk01ListOut
            ' One column and one value give a single-term condition.
            Dim w = Eq("Kurors_flg", p.Kurors_flg)
            ' Each ordered query in this class sorts by the same four code columns, from
            ' Kmk_main_cd down to Hj_kmk_cd, so lists from different flags line up in the same
            ' sequence.
            Return New T002knjkmkDLayer_SelectT002knjkmk01ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Srvc_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk02List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk02ListIn) As T002knjkmkDLayer_SelectT002knjkmk02ListOut
            Dim w = Eq("Srvc_flg", p.Srvc_flg)
            ' Same shape as SelectT002knjkmk01List; the filtered-by-Hj_kbn counterpart is
            ' SelectT002knjkmk17List.
            Return New T002knjkmkDLayer_SelectT002knjkmk02ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Siz_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk03List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk03ListIn) As T002knjkmkDLayer_SelectT002knjkmk03ListOut
            Dim w = Eq("Siz_flg", p.Siz_flg)
            ' The flag value is compared as passed rather than assumed, so the caller decides
            ' which flag state to list; the Hj_kbn variant is SelectT002knjkmk18List.
            Return New T002knjkmkDLayer_SelectT002knjkmk03ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Knchk_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk04List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk04ListIn) As T002knjkmkDLayer_SelectT002knjkmk04ListOut
            Dim w = Eq("Knchk_flg", p.Knchk_flg)
            ' No Hj_kbn filter is applied here, unlike SelectT002knjkmk19List on the same flag.
            Return New T002knjkmkDLayer_SelectT002knjkmk04ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Inshk_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk05List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk05ListIn) As T002knjkmkDLayer_SelectT002knjkmk05ListOut
            Dim w = Eq("Inshk_flg", p.Inshk_flg)
            ' Unfiltered counterpart of SelectT002knjkmk20List.
            Return New T002knjkmkDLayer_SelectT002knjkmk05ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Rbyo_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk06List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk06ListIn) As T002knjkmkDLayer_SelectT002knjkmk06ListOut
            Dim w = Eq("Rbyo_flg", p.Rbyo_flg)
            ' Unfiltered counterpart of SelectT002knjkmk21List.
            Return New T002knjkmkDLayer_SelectT002knjkmk06ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Unso_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk07List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk07ListIn) As T002knjkmkDLayer_SelectT002knjkmk07ListOut
            Dim w = Eq("Unso_flg", p.Unso_flg)
            ' Unfiltered counterpart of SelectT002knjkmk22List.
            Return New T002knjkmkDLayer_SelectT002knjkmk07ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Fdsnchnti_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk08List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk08ListIn) As T002knjkmkDLayer_SelectT002knjkmk08ListOut
            Dim w = Eq("Fdsnchnti_flg", p.Fdsnchnti_flg)
            ' Unfiltered counterpart of SelectT002knjkmk23List.
            Return New T002knjkmkDLayer_SelectT002knjkmk08ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Nogy_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk09List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk09ListIn) As T002knjkmkDLayer_SelectT002knjkmk09ListOut
            Dim w = Eq("Nogy_flg", p.Nogy_flg)
            ' Unfiltered counterpart of SelectT002knjkmk24List.
            Return New T002knjkmkDLayer_SelectT002knjkmk09ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Othe_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk10List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk10ListIn) As T002knjkmkDLayer_SelectT002knjkmk10ListOut
            Dim w = Eq("Othe_flg", p.Othe_flg)
            ' Unfiltered counterpart of SelectT002knjkmk25List.
            Return New T002knjkmkDLayer_SelectT002knjkmk10ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' 科目名称が一致する科目を取得する（空白のコードは条件にしない）
        ''' </summary>
        Public Function SelectT002knjkmk11List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk11ListIn) As T002knjkmkDLayer_SelectT002knjkmk11ListOut
            ' The name is always the first condition, whatever value it holds, so this query never
            ' runs without a name filter.
            Dim cols As New List(Of String) From {"Kmk_mei"}
            Dim vals As New List(Of Object) From {p.Kmk_mei}
            ' The four code columns are checked in fixed order, and a column is added only
            ' together with its value, which keeps the column list and value list aligned position
            ' by position.
            For Each kv In {Tuple.Create("Kmk_main_cd", p.Kmk_main_cd), Tuple.Create("Kmk_sub_cd", p.Kmk_sub_cd), Tuple.Create("Kmk_cd", p.Kmk_cd), Tuple.Create("Hj_kmk_cd", p.Hj_kmk_cd)}
                ' Nothing, empty and whitespace-only codes are all skipped; for example,
                ' Kmk_main_cd "1", Kmk_sub_cd "  ", Kmk_cd Nothing and Hj_kmk_cd "2" add only
                ' Kmk_main_cd and Hj_kmk_cd.
                If Not String.IsNullOrWhiteSpace(kv.Item2) Then
                    cols.Add(kv.Item1)
                    vals.Add(kv.Item2)
                End If
            Next
            ' Continuing that example, Eq gets "Kmk_mei,Kmk_main_cd,Hj_kmk_cd" with {Kmk_mei, "1",
            ' "2"}; with all four codes blank it gets just "Kmk_mei" and one value.
            Dim w = Eq(String.Join(",", cols), vals.ToArray())
            ' Because blank codes drop out, several accounts can share the name, which is why a
            ' list rather than one row is returned.
            Return New T002knjkmkDLayer_SelectT002knjkmk11ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Kurors_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk16List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk16ListIn) As T002knjkmkDLayer_SelectT002knjkmk16ListOut
            ' The array makes @p0 the flag and @p1, @p2 the two Hj_kbn values. Passing the same
            ' value twice narrows the result to one Hj_kbn, and rows whose Hj_kbn is NULL are
            ' never returned because IN does not match NULL.
            Return New T002knjkmkDLayer_SelectT002knjkmk16ListOut With {.T002_knjkmklist = SelectList("Kurors_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Kurors_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Srvc_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk17List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk17ListIn) As T002knjkmkDLayer_SelectT002knjkmk17ListOut
            ' Same as SelectT002knjkmk16List but on Srvc_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk17ListOut With {.T002_knjkmklist = SelectList("Srvc_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Srvc_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Siz_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk18List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk18ListIn) As T002knjkmkDLayer_SelectT002knjkmk18ListOut
            ' Same as SelectT002knjkmk16List but on Siz_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk18ListOut With {.T002_knjkmklist = SelectList("Siz_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Siz_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Knchk_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk19List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk19ListIn) As T002knjkmkDLayer_SelectT002knjkmk19ListOut
            ' Same as SelectT002knjkmk16List but on Knchk_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk19ListOut With {.T002_knjkmklist = SelectList("Knchk_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Knchk_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Inshk_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk20List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk20ListIn) As T002knjkmkDLayer_SelectT002knjkmk20ListOut
            ' Same as SelectT002knjkmk16List but on Inshk_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk20ListOut With {.T002_knjkmklist = SelectList("Inshk_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Inshk_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Rbyo_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk21List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk21ListIn) As T002knjkmkDLayer_SelectT002knjkmk21ListOut
            ' Same as SelectT002knjkmk16List but on Rbyo_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk21ListOut With {.T002_knjkmklist = SelectList("Rbyo_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Rbyo_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Unso_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk22List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk22ListIn) As T002knjkmkDLayer_SelectT002knjkmk22ListOut
            ' Same as SelectT002knjkmk16List but on Unso_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk22ListOut With {.T002_knjkmklist = SelectList("Unso_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Unso_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Fdsnchnti_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk23List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk23ListIn) As T002knjkmkDLayer_SelectT002knjkmk23ListOut
            ' Same as SelectT002knjkmk16List but on Fdsnchnti_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk23ListOut With {.T002_knjkmklist = SelectList("Fdsnchnti_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Fdsnchnti_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Nogy_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk24List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk24ListIn) As T002knjkmkDLayer_SelectT002knjkmk24ListOut
            ' Same as SelectT002knjkmk16List but on Nogy_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk24ListOut With {.T002_knjkmklist = SelectList("Nogy_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Nogy_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Othe_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk25List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk25ListIn) As T002knjkmkDLayer_SelectT002knjkmk25ListOut
            ' Same as SelectT002knjkmk16List but on Othe_flg.
            Return New T002knjkmkDLayer_SelectT002knjkmk25ListOut With {.T002_knjkmklist = SelectList("Othe_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Othe_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Fdsnchntikng_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk26List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk26ListIn) As T002knjkmkDLayer_SelectT002knjkmk26ListOut
            ' Fdsnchntikng_flg is the flag that UpdateT002knjkmk01 sets, so this list reflects
            ' that update.
            Return New T002knjkmkDLayer_SelectT002knjkmk26ListOut With {.T002_knjkmklist = SelectList("Fdsnchntikng_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Fdsnchntikng_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Nogykng_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk27List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk27ListIn) As T002knjkmkDLayer_SelectT002knjkmk27ListOut
            ' Nogykng_flg is the flag that UpdateT002knjkmk02 sets.
            Return New T002knjkmkDLayer_SelectT002knjkmk27ListOut With {.T002_knjkmklist = SelectList("Nogykng_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Nogykng_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' Szgenkaksn_flg が一致し表示区分が Hj_kbn1 または Hj_kbn2 の科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk28List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk28ListIn) As T002knjkmkDLayer_SelectT002knjkmk28ListOut
            ' Szgenkaksn_flg is the flag that UpdateT002knjkmk03 sets.
            Return New T002knjkmkDLayer_SelectT002knjkmk28ListOut With {.T002_knjkmklist = SelectList("Szgenkaksn_flg = @p0 AND Hj_kbn IN (@p1, @p2)", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Szgenkaksn_flg, p.Hj_kbn1, p.Hj_kbn2})}
        End Function

        ''' <summary>
        ''' 親科目（科目コードまで一致）の補助科目（補助科目コードが Hj_kmk_cd 以外）を補助科目コード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk29List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk29ListIn) As T002knjkmkDLayer_SelectT002knjkmk29ListOut
            ' @p3 excludes one sub-account instead of selecting it: passing the parent row's own
            ' blank Hj_kmk_cd returns every sub-account under it, while passing a sub-account's
            ' code returns the parent row and the other sub-accounts. Rows with a NULL Hj_kmk_cd
            ' are also left out, since <> against NULL is never true.
            Return New T002knjkmkDLayer_SelectT002knjkmk29ListOut With {.T002_knjkmklist = SelectList("Kmk_main_cd = @p0 AND Kmk_sub_cd = @p1 AND Kmk_cd = @p2 AND Hj_kmk_cd <> @p3", "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", {p.Kmk_main_cd, p.Kmk_sub_cd, p.Kmk_cd, p.Hj_kmk_cd})}
        End Function

        ''' <summary>
        ''' Fdsnchntikng_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk30List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk30ListIn) As T002knjkmkDLayer_SelectT002knjkmk30ListOut
            Dim w = Eq("Fdsnchntikng_flg", p.Fdsnchntikng_flg)
            ' Unfiltered counterpart of SelectT002knjkmk26List.
            Return New T002knjkmkDLayer_SelectT002knjkmk30ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Nogykng_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk31List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk31ListIn) As T002knjkmkDLayer_SelectT002knjkmk31ListOut
            Dim w = Eq("Nogykng_flg", p.Nogykng_flg)
            ' Unfiltered counterpart of SelectT002knjkmk27List.
            Return New T002knjkmkDLayer_SelectT002knjkmk31ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' Szgenkaksn_flg が一致する科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk32List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk32ListIn) As T002knjkmkDLayer_SelectT002knjkmk32ListOut
            Dim w = Eq("Szgenkaksn_flg", p.Szgenkaksn_flg)
            ' Unfiltered counterpart of SelectT002knjkmk28List.
            Return New T002knjkmkDLayer_SelectT002knjkmk32ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' 全科目をコード順に取得する
        ''' </summary>
        Public Function SelectT002knjkmk37List() As T002knjkmkDLayer_SelectT002knjkmk37ListOut
            ' No condition and no parameters, but the usual four-column order is still applied.
            Return New T002knjkmkDLayer_SelectT002knjkmk37ListOut With {.T002_knjkmklist = SelectList(Nothing, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", Nothing)}
        End Function

        ''' <summary>
        ''' 科目コード・補助科目コードが一致する科目を取得する
        ''' </summary>
        Public Function SelectT002knjkmk38List(ByVal p As T002knjkmkDLayer_SelectT002knjkmk38ListIn) As T002knjkmkDLayer_SelectT002knjkmk38ListOut
            ' Main and sub category are not compared, so the same account and sub-account code
            ' under different categories all come back.
            Dim w = Eq("Kmk_cd, Hj_kmk_cd", p.Kmk_cd, p.Hj_kmk_cd)
            Return New T002knjkmkDLayer_SelectT002knjkmk38ListOut With {.T002_knjkmklist = SelectList(w.Item1, "Kmk_main_cd, Kmk_sub_cd, Kmk_cd, Hj_kmk_cd", w.Item2)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT002knjkmk(ByVal p As T002knjkmkDLayer_UpdateT002knjkmkIn)
            ' Only the wrapped entity is passed on to the base update.
            UpdateEntity(p.T002_knjkmk)
        End Sub

        ''' <summary>
        ''' 大分類コードが Kmk_main_cd1・Kmk_main_cd2 の科目の Fdsnchntikng_flg を立てる
        ''' </summary>
        Public Sub UpdateT002knjkmk01(ByVal p As T002knjkmkDLayer_UpdateT002knjkmk01In)
            ' @p0 is the constant True, not a value from p, so this only ever sets
            ' Fdsnchntikng_flg; rows outside the two main codes keep their current value, and
            ' nothing here clears the flag.
            ExecuteSql("UPDATE " & TableName & " SET Fdsnchntikng_flg = @p0 WHERE Kmk_main_cd IN (@p1, @p2)", {True, p.Kmk_main_cd1, p.Kmk_main_cd2})
        End Sub

        ''' <summary>
        ''' 大分類コードが Kmk_main_cd1・Kmk_main_cd2 の科目の Nogykng_flg を立てる
        ''' </summary>
        Public Sub UpdateT002knjkmk02(ByVal p As T002knjkmkDLayer_UpdateT002knjkmk02In)
            ' Same as UpdateT002knjkmk01 but for Nogykng_flg.
            ExecuteSql("UPDATE " & TableName & " SET Nogykng_flg = @p0 WHERE Kmk_main_cd IN (@p1, @p2)", {True, p.Kmk_main_cd1, p.Kmk_main_cd2})
        End Sub

        ''' <summary>
        ''' 科目コードが Kmk_cd1 ～ Kmk_cd15 の科目の Szgenkaksn_flg を立てる
        ''' </summary>
        Public Sub UpdateT002knjkmk03(ByVal p As T002knjkmkDLayer_UpdateT002knjkmk03In)
            ' All fifteen codes always go into the array, including unused ones, so each still
            ' takes a placeholder in the IN list.
            Dim codes As Object() = {p.Kmk_cd1, p.Kmk_cd2, p.Kmk_cd3, p.Kmk_cd4, p.Kmk_cd5, p.Kmk_cd6, p.Kmk_cd7, p.Kmk_cd8, p.Kmk_cd9, p.Kmk_cd10, p.Kmk_cd11, p.Kmk_cd12, p.Kmk_cd13, p.Kmk_cd14, p.Kmk_cd15}
            ' Select with an index builds one placeholder per code starting at @p1 (i = 0 gives
            ' "@p1", i = 14 gives "@p15"), because @p0 is taken by the True that Concat puts in
            ' front. The SQL thus reads IN (@p1, ..., @p15) with parameters {True, Kmk_cd1, ...,
            ' Kmk_cd15}, and the flag is only ever set, never cleared.
            ExecuteSql("UPDATE " & TableName & " SET Szgenkaksn_flg = @p0 WHERE Kmk_cd IN (" & String.Join(", ", codes.Select(Function(c, i) "@p" & (i + 1))) & ")", New Object() {True}.Concat(codes).ToArray())
        End Sub

    End Class

End Namespace
