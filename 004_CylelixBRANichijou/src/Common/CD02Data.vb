' Builds the data behind a two-block ledger summary, one block for 損益計算書科目 and one for 貸借対照表科目,
' from basic info, journal entries and the account master. The constructor first sums debit and
' credit journal amounts per date, account, sub-account and tax code, then builds one tree per
' block: a Keisansho holds one Section per tax rate plus a total Section, each Section holds
' Groups per account division, and each Group holds Rows and optional sub-Rows. Update then
' filters the stored sums by a date range and pushes them down that tree; leaf Rows compute signed
' amounts per tax category, and parents re-add their children's values. Update always finishes by
' raising DataChanged.
Imports BRCommon.Common
Imports Cylelix.BRA.Common.Common

Namespace Common
    ''' <summary>
    ''' CD02.vb の描画に関係するデータを保持するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class CD02Data

#Region "Private Fields"

        ''' <summary>
        ''' Debit totals keyed by (entry date, account code, sub-account code, tax code),
        ''' accumulated once in the constructor over all entries; Update only reads them, so
        ''' changing the date range never needs the journal again.
        ''' </summary>
        Private _借方Sum As IDictionary(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)
        ''' <summary>
        ''' Credit totals with the same key layout and lifetime as _借方Sum.
        ''' </summary>
        Private _貸方Sum As IDictionary(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)

        Private ReadOnly _事業主名 As String
        Private ReadOnly _事業所名 As String

        Private ReadOnly _会員番号 As String

        ''' <summary>
        ''' Last range passed to Update; both start at the default Date value until the
        ''' constructor's Update call stores real values.
        ''' </summary>
        Private _startDate As Date
        Private _endDate As Date

        Private ReadOnly _決算整理Done As Boolean

        ''' <summary>
        ''' Tax rates with a per-rate Section in each block; fixed after construction.
        ''' </summary>
        Private ReadOnly _available税率 As ISet(Of ZeikubunIDBaseNumber)
        ''' <summary>
        ''' Tax categories found in the journal sums for target accounts over every date, not only
        ''' the current range, and passed as the column set to every node.
        ''' </summary>
        Private ReadOnly _available課税区分 As ISet(Of ZeikubunCategory)

        ''' <summary>
        ''' Block fed by the account groups whose division code is not "001", "002" or "003".
        ''' </summary>
        Private ReadOnly _損益計算書科目部 As Keisansho
        ''' <summary>
        ''' Block fed by the groups whose division code is "001", "002" or "003".
        ''' </summary>
        Private ReadOnly _貸借対照表科目部 As Keisansho
#End Region


#Region "Private Methods"

#Region "Creator"
        ''' <summary>
        ''' Each listed rate gets its own Section, and a "合計" Section is added. Every CreateSection
        ''' call builds new Group and Row objects, so no two Sections share nodes and each can be
        ''' updated on its own. A rate other than the four handled names throws
        ''' InvalidOperationException before any Keisansho exists.
        ''' </summary>
        Private Shared Function CreateKeisansho(title As String, available税率 As IEnumerable(Of ZeikubunIDBaseNumber), _
                                           target勘定科目GroupBy科目区分Items As IEnumerable(Of Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk))), _
                                           availableCategories As IEnumerable(Of ZeikubunCategory)) As Keisansho
            ' 描画用節情報の初期化
            Dim sectionBy税率 = New Dictionary(Of ZeikubunIDBaseNumber, Section)
            ' 節情報の設定
            For Each 税率 As ZeikubunIDBaseNumber In available税率
                Dim 税率名称 As String
                Select Case 税率
                    Case ZeikubunIDBaseNumber.税率10pc
                        税率名称 = "１０％"
                    Case ZeikubunIDBaseNumber.税率軽減8pc
                        税率名称 = "軽減８％"
                    Case ZeikubunIDBaseNumber.税率8pc
                        税率名称 = "８％"
                    Case ZeikubunIDBaseNumber.税率5pc
                        税率名称 = "５％"
                    Case Else
                        Throw New InvalidOperationException
                End Select
                ' Assigning by key means a duplicate rate in available税率 overwrites the earlier
                ' Section, so only one is kept per rate.
                sectionBy税率(税率) = CreateSection(税率名称, target勘定科目GroupBy科目区分Items, availableCategories)
            Next

            ' 節（合計）情報の設定
            Dim SumSection As Section = CreateSection("合計", target勘定科目GroupBy科目区分Items, availableCategories)

            ' 描画用データの作成
            Return New Keisansho(title, sectionBy税率, SumSection)

        End Function

        ''' <summary>
        ''' Makes one Group per division tuple, in input order, so row order within a section
        ''' follows the order of the grouped account items.
        ''' </summary>
        Private Shared Function CreateSection(title As String, target勘定科目GroupBy科目区分Items As IEnumerable(Of Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk))), availableCategories As IEnumerable(Of ZeikubunCategory)) As Section
            ' 予備グループ情報の初期化
            Dim groups = New List(Of Group)
            ' グループ情報の設定
            For Each group As Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk)) In target勘定科目GroupBy科目区分Items
                Dim 科目区分コードMei As NamedCode(Of String) = group.Item1
                Dim 科目区分 As IEnumerable(Of T002_knjkmk) = group.Item2
                ' グループ情報（設定されている勘定科目情報は、「勘定科目のひとつめの科目分類コードの昇順」）を取得
                Dim newGroup As Group = CreateGroup(科目区分コードMei, 科目区分.ToList, availableCategories)
                ' グループ情報を予備グループ情報に追加
                groups.Add(newGroup)
            Next

            ' 描画用節データの作成
            Dim newSection = New Section(title, availableCategories, groups)
            Return newSection
        End Function

        ''' <summary>
        ''' Main accounts are items with a blank sub-account code. A main account with
        ''' Hj_kmk_umu_kbn = 1 gets child Rows for every item sharing its Kmk_cd with a non-blank
        ''' sub-account code; any other main account becomes a leaf Row. A main account flagged 1
        ''' but with no matching sub items still gets an empty child list, so Row.Update treats it
        ''' as a leaf.
        ''' </summary>
        Private Shared Function CreateGroup(groupCode As NamedCode(Of String), target勘定科目Items As IEnumerable(Of T002_knjkmk), availableCategories As IEnumerable(Of ZeikubunCategory)) As Group
            Dim 主科目Items = target勘定科目Items.Where(Function(item) String.IsNullOrWhiteSpace(item.Hj_kmk_cd))


            ' 予備行情報の初期化
            Dim Rows = New List(Of Row)
            ' 行情報の設定
            For Each 主科目 As T002_knjkmk In 主科目Items
                Dim 主科目Code = New NamedCode(Of String)(主科目.Kmk_cd, 主科目.Kmk_mei)

                If 主科目.Hj_kmk_umu_kbn = 1 Then
                    Dim 従科目Rows As New List(Of Row)
                    For Each 従科目 As T002_knjkmk In target勘定科目Items.Where(Function(item) item.Kmk_cd = 主科目.Kmk_cd AndAlso String.IsNullOrWhiteSpace(item.Hj_kmk_cd) = False)
                        ' The sub-row's code is Hj_kmk_cd, not Kmk_cd, because Row.Update matches
                        ' sub-rows against the sub-account part of the summed keys.
                        Dim 従科目code = New NamedCode(Of String)(従科目.Hj_kmk_cd, 従科目.Kmk_mei)
                        Dim 従科目row = New Row(従科目code, availableCategories)
                        従科目Rows.Add(従科目row)
                    Next

                    Dim 主科目row = New Row(主科目Code, availableCategories, 従科目Rows)

                    ' 行情報を予備行情報に追加
                    Rows.Add(主科目row)
                Else
                    ' 行情報を予備行情報に追加
                    Rows.Add(New Row(主科目Code, availableCategories))
                End If

            Next

            ' 描画用グループデータの作成
            Return New Group(groupCode, availableCategories, Rows)
        End Function
#End Region

#End Region

#Region "Constructor"
        ''' <summary>
        ''' Steps run in a fixed order: the target accounts and journal sums must exist before
        ''' _available課税区分 is derived, and that set must exist before the blocks are built, because
        ''' every node takes its column set at construction. The closing Update call fills all
        ''' values; DataChanged fires then too, before any caller can have subscribed.
        ''' </summary>
        Public Sub New(
                t000基本情報 As T000_khnjh, _
                startDate As Date, _
                endDate As Date, _
                t001仕訳Items As IEnumerable(Of T001_swk), _
                t002勘定科目Items As IEnumerable(Of T002_knjkmk), _
                available税率 As IEnumerable(Of ZeikubunIDBaseNumber) _
        )

            ' 基本情報の取り込み
            Me._事業主名 = t000基本情報.Jgynusi_mei
            ' Division lookup comes from items with a blank Kmk_sub_cd, keyed by Kmk_main_cd;
            ' ToDictionary throws ArgumentException if two such items share a Kmk_main_cd.
            Me._事業所名 = t000基本情報.Jgysho_mei
            Me._会員番号 = t000基本情報.Kain_no
            Me._決算整理Done = t000基本情報.Ksnswkhasezm_flg.GetValueOrDefault(False)

            ' 利用可能な税率科目区分の取り込み
            Me._available税率 = New HashSet(Of ZeikubunIDBaseNumber)(available税率)

            ' 科目区分コードと科目区分情報の対応表
            Dim 科目区分Dictionary As IDictionary(Of String, NamedCode(Of String)) = t002勘定科目Items _
                .Where(Function(item) String.IsNullOrWhiteSpace(item.Kmk_sub_cd)) _
                .Select(Function(item) New NamedCode(Of String)(item.Kmk_main_cd, item.Kmk_mei)) _
                .ToDictionary(Function(larg) larg.Code, Function(larg) larg)

            ' 科目コードが設定されている勘定科目を対象とする
            Dim target勘定科目Items As IEnumerable(Of T002_knjkmk) = t002勘定科目Items.Where(Function(t002勘定科目) Not String.IsNullOrWhiteSpace(t002勘定科目.Kmk_cd))
            ' When Tndshhiz_kbn is 2, only accounts whose Knikz_flg is True stay; a missing flag
            ' counts as False and drops the account.
            If t000基本情報.Tndshhiz_kbn.GetValueOrDefault = 2 Then
                target勘定科目Items = target勘定科目Items.Where(Function(t002勘定科目) t002勘定科目.Knikz_flg.GetValueOrDefault)
            End If
            ' Materialized once so the GroupBy below and the category Join later enumerate the
            ' same fixed list instead of re-running the filters.
            target勘定科目Items = target勘定科目Items.ToList

            ' 勘定科目Itemsを科目区分毎にグルーピング
            Dim grouped_Items As IEnumerable(Of IGrouping(Of NamedCode(Of String), T002_knjkmk)) = target勘定科目Items.GroupBy(Function(larg) 科目区分Dictionary(larg.Kmk_main_cd))

            ' GroupingをTupleに移し変える
            Dim available勘定科目Groups = New List(Of Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk)))
            Dim unavailable勘定科目Groups = New List(Of Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk)))
            ' The GroupBy looks up each account's Kmk_main_cd in the division table, so an account
            ' whose main code has no division entry throws KeyNotFoundException here, when the
            ' grouping is first enumerated.
            For Each 勘定科目Group As IGrouping(Of NamedCode(Of String), T002_knjkmk) In grouped_Items
                Dim 科目区分 As NamedCode(Of String) = 勘定科目Group.Key
                Dim 勘定科目Items As IEnumerable(Of T002_knjkmk) = 勘定科目Group
                Dim group = New Tuple(Of NamedCode(Of String), IEnumerable(Of T002_knjkmk))(科目区分, 勘定科目Items.ToList)
                ' Divisions "001", "002" and "003" go to the list that feeds the 貸借対照表科目 block;
                ' every other division feeds the 損益計算書科目 block.
                Select Case 科目区分.Code
                    Case "001", "002", "003"
                        unavailable勘定科目Groups.Add(group)

                    Case Else
                        available勘定科目Groups.Add(group)
                End Select
            Next

            ' 仕訳情報の追加
            Me._借方Sum = New Dictionary(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)
            Me._貸方Sum = New Dictionary(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)
            ' Each entry adds to at most two totals, one per side. A side is skipped when
            ' ZeikubunCode.Create returns Nothing, and a missing amount adds 0. Example: two
            ' entries on the same date debiting the same account and sub-account with the same tax
            ' code, for 1000 and 500, leave one debit key holding 1500.
            For Each t001仕訳 In t001仕訳Items
                Dim 借方税区分 = ZeikubunCode.Create(t001仕訳.Krkt_z_kbn)
                If 借方税区分 IsNot Nothing Then
                    Dim 借方金額 As Decimal = t001仕訳.Krkt_kmk_kngk.GetValueOrDefault
                    Dim 借方key = New Tuple(Of Date, String, String, ZeikubunCode)(t001仕訳.Denp_date, t001仕訳.Krkt_kmk_cd, t001仕訳.Krkt_hj_kmk_cd, 借方税区分)
                    ' ContainsKey guards the += because the Dictionary indexer throws on a read of
                    ' a missing key.
                    If _借方Sum.ContainsKey(借方key) Then
                        _借方Sum(借方key) += 借方金額
                    Else
                        _借方Sum(借方key) = 借方金額
                    End If
                End If

                ' The credit side repeats the debit logic with the Kskt_ fields, and is
                ' independent of whether the debit side was kept.
                Dim 貸方税区分 = ZeikubunCode.Create(t001仕訳.Kskt_z_kbn)
                If 貸方税区分 IsNot Nothing Then
                    Dim 貸方金額 As Decimal = t001仕訳.Kskt_kmk_kngk.GetValueOrDefault
                    Dim 貸方key = New Tuple(Of Date, String, String, ZeikubunCode)(t001仕訳.Denp_date, t001仕訳.Kskt_kmk_cd, t001仕訳.Kskt_hj_kmk_cd, 貸方税区分)
                    If _貸方Sum.ContainsKey(貸方key) Then
                        _貸方Sum(貸方key) += 貸方金額
                    Else
                        _貸方Sum(貸方key) = 貸方金額
                    End If
                End If
            Next

            ' 勘定科目Itemsに含まれる科目区分に対応する課税区分の取得
            Me._available課税区分 = New HashSet(Of ZeikubunCategory)(From pair In _借方Sum.Concat(_貸方Sum)
                                                                Join kamoku In target勘定科目Items
                                                                  On Tuple.Create(pair.Key.Item2, pair.Key.Item3) Equals Tuple.Create(kamoku.Kmk_cd, kamoku.Hj_kmk_cd)
                                                                Select pair.Key.Item4.Category)

            ' 描画用データの生成
            Me._損益計算書科目部 = CreateKeisansho("損益計算書科目", available税率, available勘定科目Groups, _available課税区分)
            ' Both blocks receive the same category set and rate list; only the account groups
            ' differ.
            Me._貸借対照表科目部 = CreateKeisansho("貸借対照表科目", available税率, unavailable勘定科目Groups, _available課税区分)


            ' バッキングフィールドとデータの初期化の為、更新処理を行う
            Me.Update(startDate, endDate)

        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' Raised at the end of every Update that passes the unchanged-range check, after both
        ''' blocks hold fresh values.
        ''' </summary>
        Public Event DataChanged As EventHandler

        ''' <summary>
        ''' Returns early when both dates match the stored ones by calendar day. Otherwise it keeps
        ''' only sums whose entry date is within the range, both ends inclusive, drops the date by
        ''' re-summing per (account, sub-account, tax code), and hands the result to both blocks.
        ''' Example: debit sums of 300 on the 1st and 200 on the 5th for the same account and tax
        ''' code, with a range from the 1st to the 3rd, give one pair of 300.
        ''' </summary>
        Public Sub Update(startDate As Date, endDate As Date)
            ' 日付の有効性を検証
            If _startDate.Date = startDate.Date AndAlso _endDate.Date = endDate.Date Then
                ' 検索範囲以外からのUpdate呼出の可能性が出てきた場合、
                ' 項目を追加の上、改修すること。
                Return
            End If


            ' 日付の取り込み
            Me._startDate = startDate
            ' The stored dates keep their time parts, while the early-return check compares only
            ' the dates.
            Me._endDate = endDate

            ' 日付の有効な仕訳データを検索
            Dim filtered借方 As IEnumerable(Of KeyValuePair(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)) =
                    Me._借方Sum.Where(Function(pair) _
                        DateTime.Compare(startDate, pair.Key.Item1) <= 0 _
                  AndAlso DateTime.Compare(pair.Key.Item1, endDate) <= 0 _
                      )
            Dim filtered貸方 As IEnumerable(Of KeyValuePair(Of Tuple(Of Date, String, String, ZeikubunCode), Decimal)) =
                    Me._貸方Sum.Where(Function(pair) _
                        DateTime.Compare(startDate, pair.Key.Item1) <= 0 _
                  AndAlso DateTime.Compare(pair.Key.Item1, endDate) <= 0 _
                      )
            ' 仕訳データの科目区分毎の集計
            Dim 科目区分毎集計前前借方 As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)) =
                    filtered借方.GroupBy(Function(larg) Tuple.Create(larg.Key.Item2, larg.Key.Item3, larg.Key.Item4)) _
                                .ToList _
                                .Select(Function(group) New KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))
            ' ToList runs the grouping once; the Select after it is lazy and is re-run by each
            ' consumer that enumerates it.
            Dim 科目区分毎集計前前貸方 As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)) =
                    filtered貸方.GroupBy(Function(larg) Tuple.Create(larg.Key.Item2, larg.Key.Item3, larg.Key.Item4)) _
                                .ToList _
                                .Select(Function(group) New KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))

            ' Each block gets every account's sums; Group.Update keeps only keys whose account
            ' code matches one of its rows, so amounts of the other block's accounts are ignored.
            Me._損益計算書科目部.Update(科目区分毎集計前前借方, 科目区分毎集計前前貸方)
            Me._貸借対照表科目部.Update(科目区分毎集計前前借方, 科目区分毎集計前前貸方)

            ' 全データの更新通知事象発生
            RaiseEvent DataChanged(Me, New EventArgs())

        End Sub

        Public ReadOnly Property 事業主名 As String
            Get
                Return _事業主名
            End Get
        End Property

        Public ReadOnly Property 事業所名 As String
            Get
                Return _事業所名
            End Get
        End Property

        Public ReadOnly Property 会員番号 As String
            Get
                Return _会員番号
            End Get
        End Property

        ''' <summary>
        ''' 更新日付範囲の開始日
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property StartDate As Date
            Get
                Return _startDate
            End Get
        End Property

        ''' <summary>
        ''' 更新日付範囲の終了日
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EndDate As Date
            Get
                Return _endDate
            End Get
        End Property

        ''' <summary>
        ''' T000からの情報を元に決算整理フラグのON/OFFを返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property 決算整理Done As Boolean
            Get
                Return _決算整理Done
            End Get
        End Property

        ''' <summary>
        ''' 利用可能な税率項目の集合
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property Available税率 As ISet(Of ZeikubunIDBaseNumber)
            Get
                Return _available税率
            End Get
        End Property

        ''' <summary>
        ''' 仕訳情報から抽出された、利用可能な課税区分項目の集合
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property Available課税区分 As ISet(Of ZeikubunCategory)
            Get
                Return _available課税区分
            End Get
        End Property

        ''' <summary>
        ''' Exposed through IKeisansho, which has no Update, so callers outside this class cannot
        ''' recompute a block.
        ''' </summary>
        Public ReadOnly Property 損益計算書科目部 As IKeisansho
            Get
                Return _損益計算書科目部
            End Get
        End Property

        Public ReadOnly Property 貸借対照表科目部 As IKeisansho
            Get
                Return _貸借対照表科目部
            End Get
        End Property
#End Region

#Region "Private Classes"

#Region "Keisanshoブロック科目部"
        ''' <summary>
        ''' 計算所科目部データクラス
        ''' </summary>
        ''' <remarks></remarks>
        Private Class Keisansho
            Implements IKeisansho

            ''' <summary>
            ''' Title shown for the block, for example "損益計算書科目".
            ''' </summary>
            Private ReadOnly _title As String
            ''' <summary>
            ''' One Section per tax rate; the dictionary also backs Available税率 and the rate
            ''' indexer.
            ''' </summary>
            Private ReadOnly _indexer As IDictionary(Of ZeikubunIDBaseNumber, Section)

            ' 右下（合計）ブロック情報
            Private ReadOnly _sum As Section


            ''' <summary>
            ''' Copies the pairs into a new dictionary, so a later change to the caller's collection
            ''' does not alter the sections kept here.
            ''' </summary>
            Public Sub New(title As String, sectionBy税率 As IEnumerable(Of KeyValuePair(Of ZeikubunIDBaseNumber, Section)), sumSection As Section)
                _title = title
                _indexer = sectionBy税率.ToDictionary(Function(larg) larg.Key, Function(larg) larg.Value)
                _sum = sumSection
            End Sub

            ''' <summary>
            ''' データの更新を行う
            ''' </summary>
            ''' <remarks>
            ''' 該当する科目データを再集計する
            ''' </remarks>
            Public Sub Update(arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)))
                ' 節ごとのデータを更新
                For Each pair In _indexer
                    ' Each rate's Section gets only sums whose tax code carries that rate, while
                    ' _sum below gets them all. Example: with rates 10% and 8%, a debit sum under
                    ' a 10% tax code reaches the 10% Section and the total Section but not the 8%
                    ' one.
                    Dim 税率 = pair.Key
                    Dim 節 = pair.Value
                    Dim filtered借方Items = arg借方Sum.Where(Function(item) item.Key.Item3.税率 = 税率)
                    Dim filtered貸方Items = arg貸方Sum.Where(Function(item) item.Key.Item3.税率 = 税率)
                    節.Update(filtered借方Items.ToList, filtered貸方Items.ToList)
                Next

                ' 右下（合計）ブロック情報の更新
                _sum.Update(arg借方Sum, arg貸方Sum)
            End Sub


            Public ReadOnly Property Title As String Implements IKeisansho.Title
                Get
                    Return _title
                End Get
            End Property

            ''' <summary>
            ''' Returns the dictionary's live key collection.
            ''' </summary>
            Public ReadOnly Property Available税率 As IEnumerable(Of ZeikubunIDBaseNumber) Implements IKeisansho.Available税率
                Get
                    Return _indexer.Keys
                End Get
            End Property

            ''' <summary>
            ''' Dictionary lookup, so a rate that was not in available税率 at construction throws
            ''' KeyNotFoundException.
            ''' </summary>
            Public ReadOnly Property Item(arg税率 As ZeikubunIDBaseNumber) As ISection Implements IKeisansho.Item
                Get
                    Return _indexer(arg税率)
                End Get
            End Property

            Public ReadOnly Property Sum As ISection Implements IKeisansho.Sum
                Get
                    Return _sum
                End Get
            End Property

            ''' <summary>
            ''' Yields the per-rate Sections in dictionary order, then the total Section last.
            ''' </summary>
            Public Function GetEnumerator() As IEnumerator(Of ISection) Implements IEnumerable(Of ISection).GetEnumerator
                Return Enumerable.Concat(_indexer.Values, New Section() {_sum}).GetEnumerator
            End Function

            Public Overloads Function GetEnumeratorNonGeneric() As Collections.IEnumerator Implements IEnumerable.GetEnumerator
                Return Me.GetEnumerator
            End Function

        End Class

        ''' <summary>
        ''' Common shape of Section, Group and Row: a value per tax category, their total and
        ''' whether child nodes exist.
        ''' </summary>
        Public Interface INodeBase
            ReadOnly Property HasChildren As Boolean
            ReadOnly Property AvailableCategories As IEnumerable(Of ZeikubunCategory)
            ReadOnly Property Sum As Decimal
            Default ReadOnly Property Item(category As ZeikubunCategory) As Decimal
        End Interface

        ''' <summary>
        ''' 計算所科目部データの各節データ用(Sub-)Namespace内共用データクラス.
        ''' </summary>
        ''' <typeparam name="TTitle">節タイトルオブジェクトの型</typeparam>
        ''' <typeparam name="TChild">子種別の型</typeparam>
        ''' <remarks></remarks>
        Private Class NodeBase(Of TTitle, TChild As INodeBase)
            Implements INodeBase(Of TTitle, TChild)

#Region "Data Properties"

            ''' <summary>
            ''' データの表題
            ''' </summary>
            ''' <remarks></remarks>
            Protected Property TitleImpl As TTitle

            ''' <summary>
            ''' Copied from the constructor argument into a HashSet, so duplicate categories
            ''' collapse; the Indexer is built from the original sequence instead.
            ''' </summary>
            Protected Property AvailableCategorySetImpl As ISet(Of ZeikubunCategory)

            Protected Property ChildrenImpl As List(Of TChild)
            ''' <summary>
            ''' Amount per tax category; leaf Rows write it in Row.Update, and parents rebuild it
            ''' from their children in UpdateFromChildren.
            ''' </summary>
            Protected Property Indexer As IDictionary(Of ZeikubunCategory, Decimal)
            ''' <summary>
            ''' Total of this node; for parents it is the sum of children's Sum, for leaf Rows the
            ''' sum of the Indexer values.
            ''' </summary>
            Protected Property SumImpl As Decimal

#End Region

            ''' <summary>
            ''' Seeds every category with the sum of the children's values for it and the total with
            ''' the sum of their totals, so a node with no children starts at 0 for every category.
            ''' ToDictionary throws if availableCategories holds the same category twice.
            ''' </summary>
            Public Sub New(
                        title As TTitle, _
                        availableCategories As IEnumerable(Of ZeikubunCategory), _
                        children As IEnumerable(Of TChild) _
            )
                Me.TitleImpl = title
                Me.AvailableCategorySetImpl = New HashSet(Of ZeikubunCategory)(availableCategories)
                Me.ChildrenImpl = children.ToList
                Me.Indexer = availableCategories.ToDictionary(Function(larg) larg, Function(larg) Me.Children.Sum(Function(child As TChild) child(larg)))
                Me.SumImpl = Me.Children.Sum(Function(child As TChild) child.Sum)
            End Sub

            ''' <summary>
            ''' Does nothing for a node with no children, because a leaf Row's values come only from
            ''' Row.Update. Children must be updated before this call or the parent re-adds stale
            ''' values.
            ''' </summary>
            Public Sub UpdateFromChildren()
                If Not Me.HasChildren Then
                    Return
                End If

                For Each categoryCode In Me.AvailableCategories
                    ' Only categories in AvailableCategories are refreshed; any other key already
                    ' in the Indexer keeps its old value.
                    Me.Indexer(categoryCode) = Me.Children.Sum(Function(child As TChild) child(categoryCode))
                Next

                Me.SumImpl = Me.Children.Sum(Function(child As TChild) child.Sum)
            End Sub


#Region "Collection Implementation"
            ''' <summary>
            ''' 指定した科目区分の内容を取得する
            ''' </summary>
            ''' <param name="category"></param>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property Item(category As ZeikubunCategory) As Decimal Implements INodeBase.Item
                Get
                    ' A category that was never seeded, for example one outside the node's
                    ' available set, reads as 0 instead of throwing.
                    If Me.Indexer.ContainsKey(category) Then
                        Return Me.Indexer(category)
                    Else
                        Return 0
                    End If
                End Get

            End Property


            ''' <summary>
            ''' データの表題
            ''' </summary>
            ''' <remarks></remarks>
            Public ReadOnly Property Title As TTitle Implements INodeBase(Of TTitle, TChild).Title
                Get
                    Return Me.TitleImpl
                End Get
            End Property

            Public ReadOnly Property AvailableCategories As IEnumerable(Of ZeikubunCategory) Implements INodeBase.AvailableCategories
                Get
                    Return Me.AvailableCategorySetImpl
                End Get
            End Property


            Public ReadOnly Property HasChildren As Boolean Implements INodeBase.HasChildren
                Get
                    Return Me.ChildrenImpl.Count > 0
                End Get
            End Property

            Public ReadOnly Property Children As IEnumerable(Of TChild) Implements INodeBase(Of TTitle, TChild).Children
                Get
                    Return Me.ChildrenImpl
                End Get
            End Property

            Public ReadOnly Property Sum As Decimal Implements INodeBase.Sum
                Get
                    Return Me.SumImpl
                End Get
            End Property

            Public Function GetEnumerator() As IEnumerator(Of TChild) Implements IEnumerable(Of TChild).GetEnumerator
                ' CType boxes List's struct enumerator into the generic interface it implements.
                Return CType(Me.ChildrenImpl.GetEnumerator, Collections.Generic.IEnumerator(Of TChild))
            End Function

            Public Function GetEnumeratorNonGereric() As IEnumerator Implements IEnumerable.GetEnumerator
                Return Me.GetEnumerator
            End Function

#End Region '"Collection Implementation"


        End Class

        ''' <summary>
        ''' One block column-set: a Section holds the Groups for one tax rate or for the total.
        ''' </summary>
        Private Class Section
            Inherits NodeBase(Of String, Group)
            Implements ISection

            Public Sub New(title As String, availableCategories As IEnumerable(Of ZeikubunCategory), groups As IEnumerable(Of Group))
                MyBase.New(title, availableCategories, groups)
            End Sub

            ''' <summary>
            ''' Each Group gets its own list copy of the sums, then the Section totals are rebuilt
            ''' from the Groups, so the order of the two steps must stay.
            ''' </summary>
            Public Sub Update(arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal))) Implements ISection.Update
                For Each group As Group In MyBase.Children
                    group.Update(arg借方Sum.ToList, arg貸方Sum.ToList)
                Next

                Me.UpdateFromChildren()

            End Sub

            ''' <summary>
            ''' Shadows the base Children to expose the Groups as IGroup, which IEnumerable
            ''' covariance allows without copying.
            ''' </summary>
            Public Shadows ReadOnly Property Children As IEnumerable(Of IGroup) Implements INodeBase(Of String, IGroup).Children
                Get
                    Return MyBase.Children
                End Get
            End Property

            Public Shadows ReadOnly Property Title As String Implements INodeBase(Of String, IGroup).Title
                Get
                    Return MyBase.Title
                End Get
            End Property

            Public Shadows Function GetEnumerator() As IEnumerator(Of IGroup) Implements IEnumerable(Of IGroup).GetEnumerator
                ' The DirectCast succeeds because IEnumerator(Of T) is covariant and Group
                ' implements IGroup.
                Return DirectCast(MyBase.Children.GetEnumerator, IEnumerator(Of IGroup))
            End Function
        End Class

        ''' <summary>
        ''' One account division: its title holds the division code and name, and that code picks
        ''' the sign rule for every Row below it.
        ''' </summary>
        Private Class Group
            Inherits NodeBase(Of NamedCode(Of String), Row)
            Implements IGroup

            Public Sub New(code As NamedCode(Of String), availableCategories As IEnumerable(Of ZeikubunCategory), rows As IEnumerable(Of Row))
                MyBase.New(code, availableCategories, rows)
            End Sub

            Public Sub Update(arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal))) Implements IGroup.Update
                For Each row As Row In MyBase.Children
                    ' Keeps sums whose account code equals the Row's Kmk_cd, then re-keys them by
                    ' (sub-account code, tax code) with amounts added per key.
                    Dim filtered借方 = arg借方Sum.Where(Function(item) item.Key.Item1 = row.Title.Code) _
                                                .GroupBy(Function(larg) Tuple.Create(larg.Key.Item2, larg.Key.Item3)) _
                                                .Select(Function(group) New KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))
                    Dim filtered貸方 = arg貸方Sum.Where(Function(item) item.Key.Item1 = row.Title.Code) _
                                                .GroupBy(Function(larg) Tuple.Create(larg.Key.Item2, larg.Key.Item3)) _
                                                .Select(Function(group) New KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))

                    ' Passes the Group's own title so Row.Update can pick the sign rule from the
                    ' division code.
                    row.Update(MyBase.Title, filtered借方.ToList, filtered貸方.ToList)
                Next

                ' Totals are rebuilt only after every Row in this Group has been updated.
                Me.UpdateFromChildren()


            End Sub

            Public Shadows ReadOnly Property Children As IEnumerable(Of IRow) Implements INodeBase(Of NamedCode(Of String), IRow).Children
                Get
                    Return MyBase.Children
                End Get
            End Property

            Public Shadows ReadOnly Property Title As NamedCode(Of String) Implements INodeBase(Of NamedCode(Of String), IRow).Title
                Get
                    Return MyBase.Title
                End Get
            End Property

            Public Shadows Function GetEnumerator() As IEnumerator(Of IRow) Implements IEnumerable(Of IRow).GetEnumerator
                Return DirectCast(MyBase.Children.GetEnumerator, IEnumerator(Of IRow))
            End Function

        End Class

        ''' <summary>
        ''' One account line; main Rows may hold sub-rows of the same type, while sub-rows are
        ''' always leaves.
        ''' </summary>
        Private Class Row
            Inherits NodeBase(Of NamedCode(Of String), Row)
            Implements IRow


            ''' <summary>
            ''' 行情報の作成を行う
            ''' </summary>
            ''' <param name="code"></param>
            ''' <param name="availableCategories"></param>
            Public Sub New(code As NamedCode(Of String), availableCategories As IEnumerable(Of ZeikubunCategory))
                ' Gives a leaf an empty child list, so HasChildren is False and Row.Update takes
                ' the leaf path.
                Me.New(code, availableCategories, New List(Of Row))
            End Sub

            Public Sub New(code As NamedCode(Of String), availableCategories As IEnumerable(Of ZeikubunCategory), subRows As IEnumerable(Of Row))
                MyBase.New(code, availableCategories, subRows)
            End Sub

            ''' <summary>
            ''' For a Row with sub-rows, each sub-row gets the sums whose sub-account code equals
            ''' its own code, reduced to (tax code, amount), and the Row then re-adds the sub-rows'
            ''' values. Sums whose sub-account code matches no sub-row do not reach this Row. A leaf
            ''' Row drops the sub-account code, so every sub-account's amounts count together.
            ''' </summary>
            Public Sub Update(groupCode As NamedCode(Of String), arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal))) Implements IRow.Update
                If MyBase.HasChildren Then
                    ' 従行がある場合の処理 
                    For Each subRow As Row In MyBase.ChildrenImpl
                        ' subRow.Title.Code holds the sub-account code set in CreateGroup, which
                        ' is why it is compared to the sub-account part of the key.
                        Dim 従科目借方 = arg借方Sum.Where(Function(item) item.Key.Item1 = subRow.Title.Code) _
                                                  .GroupBy(Function(larg) larg.Key.Item2) _
                                                  .Select(Function(group) New KeyValuePair(Of ZeikubunCode, Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))
                        Dim 従科目貸方 = arg貸方Sum.Where(Function(item) item.Key.Item1 = subRow.Title.Code) _
                                                  .GroupBy(Function(larg) larg.Key.Item2) _
                                                  .Select(Function(group) New KeyValuePair(Of ZeikubunCode, Decimal)(group.Key, group.Sum(Function(larg) larg.Value)))
                        ' This argument type selects the (tax code, amount) overload, which writes
                        ' the sub-row's values directly.
                        subRow.Update(groupCode, 従科目借方.ToList, 従科目貸方.ToList)
                    Next

                    ' 子要素を持っている場合の各ブロックへの集計
                    UpdateFromChildren()

                Else
                    ' 主科目の場合、通常の更新処理を適応
                    Dim 計算所借方 = From item In arg借方Sum Select New KeyValuePair(Of ZeikubunCode, Decimal)(item.Key.Item2, item.Value)
                    ' Same projection on the credit side; the list then goes to the overload that
                    ' writes this Row's values.
                    Dim 計算所貸方 = From item In arg貸方Sum Select New KeyValuePair(Of ZeikubunCode, Decimal)(item.Key.Item2, item.Value)
                    ' 各セクションへの集計
                    Me.Update(groupCode, 計算所借方.ToList, 計算所貸方.ToList)
                End If
            End Sub

            ''' <summary>
            ''' For every available category it adds the debit and credit amounts whose tax code is
            ''' in that category, then signs the difference by FskKbnChecker.Check on the division
            ''' code. Example: debit 1000 and credit 300 give 700 when Check returns 1 and -700 when
            ''' it returns 2; any other result throws InvalidOperationException. A category with no
            ''' sums gets 0.
            ''' </summary>
            Public Sub Update(groupCode As NamedCode(Of String), arg借方Sum As IEnumerable(Of KeyValuePair(Of ZeikubunCode, Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of ZeikubunCode, Decimal))) Implements IRow.Update
                For Each category In MyBase.AvailableCategories
                    Dim 借方金額 = arg借方Sum.Where(Function(item) item.Key.Category = category) _
                                        .Select(Function(item) item.Value) _
                                        .Sum
                    Dim 貸方金額 = arg貸方Sum.Where(Function(item) item.Key.Category = category) _
                                        .Select(Function(item) item.Value) _
                                        .Sum
                    Dim 値 As Decimal
                    Select Case FskKbnChecker.Check(groupCode.Code)
                        Case 1
                            値 = 借方金額 - 貸方金額
                        Case 2
                            値 = 貸方金額 - 借方金額
                        Case Else
                            Throw New InvalidOperationException
                    End Select
                    ' Every available category is overwritten, so values from an earlier date
                    ' range never carry over.
                    Me.Indexer(category) = 値
                Next
                ' The Row total is the sum over all category values, with the same sign rule
                ' already applied to each.
                Me.SumImpl = Me.Indexer.Sum(Function(larg) larg.Value)
            End Sub

            Public Shadows ReadOnly Property Children As IEnumerable(Of IRow) Implements INodeBase(Of NamedCode(Of String), IRow).Children
                Get
                    Return MyBase.Children
                End Get
            End Property

            Public Shadows ReadOnly Property Title As NamedCode(Of String) Implements INodeBase(Of NamedCode(Of String), IRow).Title
                Get
                    Return MyBase.Title
                End Get
            End Property

            Public Shadows Function GetEnumerator() As IEnumerator(Of IRow) Implements IEnumerable(Of IRow).GetEnumerator
                Return DirectCast(MyBase.Children.GetEnumerator, IEnumerator(Of IRow))
            End Function

        End Class
#End Region

#End Region


        ''' <summary>
        ''' Read-only view of a block: enumeration yields the per-rate Sections and then the total
        ''' Section, and the default indexer selects a Section by tax rate.
        ''' </summary>
        Public Interface IKeisansho
            Inherits IEnumerable(Of ISection)

            ReadOnly Property Title As String

            ReadOnly Property Available税率 As IEnumerable(Of ZeikubunIDBaseNumber)

            ReadOnly Property Sum As ISection

            Default ReadOnly Property Item(arg税率 As ZeikubunIDBaseNumber) As ISection
        End Interface
    End Class
End Namespace
