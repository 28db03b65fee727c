' Renders a tax-category calculation statement from a CD02Data model. It has a balance-sheet part
' and a profit-and-loss part, each shown in its own grid, and it prints them as PAB05Data records.
' The selected ZeiritsuKubunInfo in the rate combo and a shared "sum item or at most two rates"
' rule decide which section is shown and printed, and whether the 非課税 and 税外等 columns are visible.
' ColumnInfo visibility changes reach both grids' headers through an event. UpdateForm rebuilds
' everything; each grid is cleared and then filled per group as header, main rows, optional
' sub-account rows and footer, followed by the column-footer totals. CD01Form and FF01Form
' exchange period, sub-account and print settings with this form through BRASession attributes,
' which are set before each dialog opens and read after it closes.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports GrapeCity.Win.MultiRow

Namespace Player
''' <summary>
''' 消費税等区分計算書
''' </summary>
Partial Public Class CD02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "temp class"
    ''' <summary>
    ''' Item type for the rate combo: either the single sum entry or one entry per tax rate. The
    ''' constructor is private, so instances come only from CreateSum and CreateZeiritsu, which
    ''' keeps 税率 Nothing exactly when IsSumInfo is True.
    ''' </summary>
    Private Class ZeiritsuKubunInfo
        ''' <summary>
        ''' A combo box without a DisplayMember shows items by ToString, so DisplayName is the text
        ''' the user sees.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return DisplayName
        End Function

        ''' <summary>
        ''' The sum entry carries no rate. Callers test IsSumInfo before reading 税率.Value, which
        ''' would throw on Nothing.
        ''' </summary>
        Public Shared Function CreateSum() As ZeiritsuKubunInfo
            Return New ZeiritsuKubunInfo("合計", True, CType(Nothing, Nullable(Of ZeikubunIDBaseNumber)))
        End Function

        Public Shared Function CreateZeiritsu(argDisplayName As String, ByVal arg税率 As ZeikubunIDBaseNumber) As ZeiritsuKubunInfo
            Return New ZeiritsuKubunInfo(argDisplayName, False, arg税率)
        End Function

        Private Sub New(argDisplayName As String, argIsSumInfo As Boolean, ByVal arg税率 As Nullable(Of ZeikubunIDBaseNumber))
            Me.DisplayName = argDisplayName
            Me.IsSumInfo = argIsSumInfo
            Me.税率 = arg税率
        End Sub

        Public ReadOnly DisplayName As String
        Public ReadOnly 税率 As Nullable(Of ZeikubunIDBaseNumber)
        Public ReadOnly IsSumInfo As Boolean
    End Class

    ''' <summary>
    ''' Describes one amount column: its tax category, the header text used in print, and the names
    ''' of the same column's cells in the grid's column header, detail rows and column footer.
    ''' </summary>
    Private Class ColumnInfo

        Public Sub New(argCategory As ZeikubunCategory, printingColumnHeaderName As String, headerCellName As String, rowCellName As String, footerCellName As String)
            Me.Category = argCategory
            Me.PrintingColumnHeaderText = printingColumnHeaderName
            Me.HeaderCellName = headerCellName
            Me.RowCellName = rowCellName
            Me.FooterCellName = footerCellName
        End Sub

        Public ReadOnly Category As ZeikubunCategory
        Public ReadOnly PrintingColumnHeaderText As String
        Public ReadOnly HeaderCellName As String
        Public ReadOnly RowCellName As String
        Public ReadOnly FooterCellName As String

        ''' <summary>
        ''' Columns start visible. In this form only UpdateForm changes visibility, and only for the
        ''' 非課税 and 税外等 entries.
        ''' </summary>
        Private _columnVisible As Boolean = True
        Public Property ColumnVisible As Boolean
            Get
                Return _columnVisible
            End Get
            Set(value As Boolean)
                ' Assigning the current value returns early, so ColumnVisibleChanged fires only on
                ' a real change and grid headers are not expanded or collapsed again.
                If _columnVisible = value Then
                    Return
                End If
                _columnVisible = value
                RaiseEvent ColumnVisibleChanged(Me, New EventArgs())
            End Set
        End Property

        ''' <summary>
        ''' The form's constructor subscribes to this for every column, and
        ''' HandleColumnVisibleChanged applies the new state to both grids.
        ''' </summary>
        Public Event ColumnVisibleChanged As EventHandler
    End Class

#End Region ' temp class

#Region "Private Data"
    ''' <summary>
    ''' The logger tag is the declaring type's name, read by reflection, so each entry is tagged
    ''' with CD02Form.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Source of every amount, title and period shown or printed. UpdateForm and the print and
    ''' period handlers dereference it without a null check, so it has to be set before any of them
    ''' run.
    ''' </summary>
    Private _domainModel As Common.CD02Data
    Private _t006CodeList As List(Of Cylelix.BRA.Common.Common.T006_cd)
    ''' <summary>
    ''' Rates available for this statement. Its 税率Collection count decides whether per-rate sections
    ''' are used at all, and Contains税率 picks the print title when at most one rate is active.
    ''' </summary>
    Private _available税区分CodeCollection As SortedZeikubunCodeCollection
    ''' <summary>
    ''' Combo items built once in the constructor. Only _zeiSum has IsSumInfo True.
    ''' </summary>
    Private ReadOnly _zeiSum As ZeiritsuKubunInfo
    Private ReadOnly _zei10pc As ZeiritsuKubunInfo
    Private ReadOnly _zei8pc As ZeiritsuKubunInfo
    Private ReadOnly _zei5pc As ZeiritsuKubunInfo
    Private ReadOnly _zeiKeigen8pc As ZeiritsuKubunInfo
    ''' <summary>
    ''' Nine columns in display order: 課税1 to 課税6, 混合, 非課税, 税外等. Both grids and the report walk this
    ''' array, so its order is the order amounts are written to cells and print slots.
    ''' </summary>
    Private ReadOnly _colInfos As ColumnInfo()
    ''' <summary>
    ''' Backing field for 補助科目Visible. It stays False until set, and while False sub-account rows
    ''' are left out of grids and print.
    ''' </summary>
    Private _補助科目Visible As Boolean
#End Region ' Private Data

#Region "Public Static Methods"
    ''' <summary>
    ''' Every amount in grid rows, grid footers and report columns goes through this one
    ''' NXNumberFormat pattern, so screen and print use the same format.
    ''' </summary>
    Public Shared Function FormatMoney(amount As Decimal) As String
        Return NXNumberFormat.Format("-###,###,###,###,##0", "+△-,.\,.", amount)
    End Function

    Public Shared Function FormatGroupTitle(title As String) As String
        Dim x例外が起きるまで As String = title
        If (x例外が起きるまで.Length = 2) Then
            x例外が起きるまで = x例外が起きるまで.Substring(0, 1) + "　" + x例外が起きるまで.Substring(1, 1)
        End If
        Return "【" + x例外が起きるまで + "】"
    End Function

    ''' <summary>
    ''' Prefixes " -" to mark a sub-account, e.g. code "101" becomes " -101". The grid uses it on
    ''' codes; print applies it to either the code or the name.
    ''' </summary>
    Public Shared Function Format補助科目Indent(text As String) As String
        Return " -" + text
    End Function

    Public Shared Function FormatGroupSumTitle(title As String) As String
        Dim x例外が起きるまで As String = title
        If (x例外が起きるまで.Length = 2) Then
            x例外が起きるまで = x例外が起きるまで.Substring(0, 1) + "　" + x例外が起きるまで.Substring(1, 1)
        End If
        Return x例外が起きるまで + "　計"
    End Function
#End Region ' Public Static Methods

    ''' <summary>
    ''' The collection passed in drives section choice and the print title for the life of the form.
    ''' </summary>
    Public Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)
        InitializeComponent()

        _available税区分CodeCollection = available税区分CodeCollection

        ' The rate items and the column table are ReadOnly, so they can only be assigned here.
        _zeiSum = ZeiritsuKubunInfo.CreateSum()
        _zei10pc = ZeiritsuKubunInfo.CreateZeiritsu("10%分", ZeikubunIDBaseNumber.税率10pc)
        _zeiKeigen8pc = ZeiritsuKubunInfo.CreateZeiritsu("軽減8%分", ZeikubunIDBaseNumber.税率軽減8pc)
        _zei8pc = ZeiritsuKubunInfo.CreateZeiritsu("8%分", ZeikubunIDBaseNumber.税率8pc)
        _zei5pc = ZeiritsuKubunInfo.CreateZeiritsu("5%分", ZeikubunIDBaseNumber.税率5pc)
        ' HeaderCellName is what HandleColumnVisibleChanged expands or collapses. RowCellName and
        ' FooterCellName receive the formatted amounts. The last two entries use header cell names
        ' that follow a different naming than the first seven.
        _colInfos = {
            New ColumnInfo(ZeikubunCategory.課税1, "１　課　税", "ColumnHeaderCell1", "TbcTax1", "TbcTotalTax1"),
            New ColumnInfo(ZeikubunCategory.課税2, "２　課　税", "ColumnHeaderCell2", "TbcTax2", "TbcTotalTax2"),
            New ColumnInfo(ZeikubunCategory.課税3, "３　課　税", "ColumnHeaderCell3", "TbcTax3", "TbcTotalTax3"),
            New ColumnInfo(ZeikubunCategory.課税4, "４　課　税", "ColumnHeaderCell4", "TbcTax4", "TbcTotalTax4"),
            New ColumnInfo(ZeikubunCategory.課税5, "５　課　税", "ColumnHeaderCell5", "TbcTax5", "TbcTotalTax5"),
            New ColumnInfo(ZeikubunCategory.課税6, "６　課　税", "ColumnHeaderCell6", "TbcTax6", "TbcTotalTax6"),
            New ColumnInfo(ZeikubunCategory.混合, "７　混　合", "ColumnHeaderCell7", "TbcTax7", "TbcTotalTax7"),
            New ColumnInfo(ZeikubunCategory.非課税, "０　非課税", "HeaderTax8", "TbcTax8", "TbcTotalTax8"),
            New ColumnInfo(ZeikubunCategory.税外等, "８　税外等", "HeaderTax9", "TbcTax9", "TbcTotalTax9")
        }

        ' Every column reports its visibility changes, so both grids' header cells follow
        ' ColumnVisible.
        For Each xColInfo As ColumnInfo In _colInfos
            AddHandler xColInfo.ColumnVisibleChanged, AddressOf HandleColumnVisibleChanged
        Next

        AddHandler Me.Load, AddressOf CD02Form_Load
    End Sub

    ''' <summary>
    ''' Whether sub-account rows are shown. It is set from the display combo and from the period
    ''' dialog result. A new value raises 補助科目VisibleChanged; the same value raises nothing.
    ''' </summary>
    Private Property 補助科目Visible As Boolean
        Get
            Return _補助科目Visible
        End Get
        Set(value As Boolean)
            If _補助科目Visible = value Then
                Return
            End If
            _補助科目Visible = value
            RaiseEvent 補助科目VisibleChanged(Me, New EventArgs())
        End Set
    End Property

    ''' <summary>
    ''' When this event is raised, Handle補助科目VisibleChanged rebuilds the form through UpdateForm.
    ''' </summary>
    Private Event 補助科目VisibleChanged As EventHandler

    ''' <summary>
    ''' フォームの表示をドメインモデルの内容で更新します。
    ''' </summary>
    Private Sub UpdateForm()
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The period text uses "yyyy/M/d" without zero padding, joined by "～".
            Dim x期間 As String = _domainModel.StartDate.ToString("yyyy/M/d") + "～" + _domainModel.EndDate.ToString("yyyy/M/d")
            Me.TxtStkk.Text = x期間

            ' Index 0 of the display combo means sub-accounts shown and index 1 means hidden.
            ' CmbKmkHjkmkHyoji_SelectionChangeCommitted and BtnStkk_Click use the same mapping.
            If 補助科目Visible Then
                CmbKmkHjkmkHyoji.SelectedIndex = 0
            Else
                CmbKmkHjkmkHyoji.SelectedIndex = 1
            End If

            ' The selected item has to be a ZeiritsuKubunInfo. With no selection the cast yields
            ' Nothing and the IsSumInfo test below throws.
            Dim x現在の税区分 = CType(Me.CmbZeiritsuKubun.SelectedItem, ZeiritsuKubunInfo)
            Dim x現在の列ヘッダディクショナリ = _colInfos.ToDictionary(Function(larg) larg.Category)
            ' The same rule is used in UpdateMultiRowFromDomainModel and the print handler. With
            ' the sum item, or with at most two entries in 税率Collection, the sum section is used
            ' and 非課税 and 税外等 are visible; a single rate's section hides them. Visibility is set
            ' before the rows are rebuilt.
            If (x現在の税区分.IsSumInfo OrElse _available税区分CodeCollection.税率Collection.Count <= 2) Then
                x現在の列ヘッダディクショナリ(ZeikubunCategory.非課税).ColumnVisible = True
                x現在の列ヘッダディクショナリ(ZeikubunCategory.税外等).ColumnVisible = True
            Else
                x現在の列ヘッダディクショナリ(ZeikubunCategory.非課税).ColumnVisible = False
                x現在の列ヘッダディクショナリ(ZeikubunCategory.税外等).ColumnVisible = False

            End If
            ' 貸借対照表科目部
            Me.UpdateMultiRowFromDomainModel(Me.tblTaisyakuList, _domainModel.貸借対照表科目部)
            ' 損益計算書科目部
            Me.UpdateMultiRowFromDomainModel(Me.tblSonekiList, _domainModel.損益計算書科目部)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub FocusOnSelectedMultiRow()
        ' Focus goes to the balance-sheet grid when its tab is selected and to the profit-and-loss
        ' grid otherwise, so it lands on the list the user is looking at.
        If (TabCtrlSekiTsKmk.SelectedTab Is TabPageTsTshKmk) Then
            Me.tblTaisyakuList.Focus()
        Else
            Me.tblSonekiList.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one grid from one statement part. Per group, rows are appended in a fixed order:
    ''' header, then each main row followed by its sub-account rows when 補助科目Visible, then the group
    ''' footer. Afterwards the column footer receives the section totals.
    ''' </summary>
    Private Sub UpdateMultiRowFromDomainModel(multiRow As GcMultiRow, arg計算書 As Common.CD02Data.IKeisansho)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim x現在の税区分 = CType(Me.CmbZeiritsuKubun.SelectedItem, ZeiritsuKubunInfo)
            Dim xセクション As Common.CD02Data.ISection
            ' When 税率Collection has two entries or fewer, per-rate sections are not used even if a
            ' rate item is selected. Otherwise 税率.Value has a value, since only the sum item lacks
            ' a rate.
            If (x現在の税区分.IsSumInfo OrElse _available税区分CodeCollection.税率Collection.Count <= 2) Then
                xセクション = arg計算書.Sum
            Else
                xセクション = arg計算書(x現在の税区分.税率.Value)
            End If

            ' Existing rows are cleared first, so each refresh replaces the grid content instead
            ' of appending to it.
            multiRow.Rows.Clear()
            For Each xグループ As Common.CD02Data.IGroup In xセクション
                ' On screen, groups without children get no header or footer. The print handler
                ' still counts them in its group index.
                If Not xグループ.HasChildren Then
                    Continue For
                End If

                'グループヘッダ
                Me.AddGroupHeader(multiRow, xグループ.Title.Name)

                For Each xMainRow As Common.CD02Data.IRow In xグループ
                    'メイン行
                    Me.AddRow(multiRow, xMainRow)

                    If 補助科目Visible Then
                        For Each xSubRow As Common.CD02Data.IRow In xMainRow.Children
                            Me.AddSubRow(multiRow, xSubRow)
                        Next
                    End If
                Next

                'グループフッタ
                Me.AddGroupFooter(multiRow, xグループ)
            Next

            '合計行を設定する
            Me.SetTotalSum(multiRow, xセクション)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Group header rows carry only the bracketed title in the name cell under the
    ''' "RowsClassHeader" style; their amount cells stay empty.
    ''' </summary>
    Private Sub AddGroupHeader(multiRow As GcMultiRow, name As String)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'グループヘッダ
            Dim x最後に追加されたグループヘッダのインデックス As Integer = multiRow.Rows.Add()
            Dim x最後に追加されたグループヘッダ行 As Row = multiRow.Rows(x最後に追加されたグループヘッダのインデックス)
            x最後に追加されたグループヘッダ行.DefaultCellStyle = New NamedCellStyle("RowsClassHeader")
            multiRow.SetValue(x最後に追加されたグループヘッダのインデックス, "TbcKmkMei", FormatGroupTitle(name))

        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the nine category cells through each ColumnInfo.RowCellName, then TbcGk with the
    ''' node's Sum. Main rows, sub-account rows and group footers all use it, since both IRow and
    ''' IGroup are passed here as INodeBase.
    ''' </summary>
    Private Sub SetAmountColumnsOfRow(targetRow As Row, rowData As Common.CD02Data.INodeBase)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'Sets Tax/Total values
            Dim colInfo As ColumnInfo
            For Each colInfo In _colInfos
                ' Hidden columns are filled too. ColumnVisible only collapses the header cell and
                ' does not skip values here.
                targetRow.Cells(colInfo.RowCellName).Value = FormatMoney(rowData(colInfo.Category))
            Next

            targetRow.Cells("TbcGk").Value = FormatMoney(rowData.Sum)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Main rows that have sub-accounts get the "RowCellStyleMainKmk" style, which sets them apart
    ''' from leaf rows. Code and name go into separate cells.
    ''' </summary>
    Private Sub AddRow(multiRow As GcMultiRow, rowData As Common.CD02Data.IRow)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim x最後に追加されたメイン行インデックス As Integer = multiRow.Rows.Add()
            Dim x最後に追加されたメイン行 As Row = multiRow.Rows(x最後に追加されたメイン行インデックス)
            If (rowData.HasChildren) Then
                x最後に追加されたメイン行.DefaultCellStyle = New NamedCellStyle("RowCellStyleMainKmk")
            End If
            multiRow.SetValue(x最後に追加されたメイン行インデックス, "TbcKnjkmkCd", rowData.Title.Code)
            multiRow.SetValue(x最後に追加されたメイン行インデックス, "TbcKmkMei", rowData.Title.Name)

            SetAmountColumnsOfRow(x最後に追加されたメイン行, rowData)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sub-account rows keep the default style and show the indented code from Format補助科目Indent,
    ''' e.g. " -101", next to the plain name.
    ''' </summary>
    Private Sub AddSubRow(multiRow As GcMultiRow, rowData As Common.CD02Data.IRow)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim x最後に追加された補助科目行インデックス As Integer = multiRow.Rows.Add()
            Dim x最後に追加された補助科目行 As Row = multiRow.Rows(x最後に追加された補助科目行インデックス)
            multiRow.SetValue(x最後に追加された補助科目行インデックス, "TbcKnjkmkCd", Format補助科目Indent(rowData.Title.Code))
            multiRow.SetValue(x最後に追加された補助科目行インデックス, "TbcKmkMei", rowData.Title.Name)

            Me.SetAmountColumnsOfRow(x最後に追加された補助科目行, rowData)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Footer rows use "RowCellStyle2", right-align their first cell, and show the group's own
    ''' totals under the FormatGroupSumTitle label.
    ''' </summary>
    Private Sub AddGroupFooter(multiRow As GcMultiRow, group As Common.CD02Data.IGroup)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name


        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim x最後に追加されたフッタ行インデックス As Integer = multiRow.Rows.Add()
            Dim x最後に追加されたフッタ行 As Row = multiRow.Rows(x最後に追加されたフッタ行インデックス)
            x最後に追加されたフッタ行.DefaultCellStyle = New NamedCellStyle("RowCellStyle2")
            x最後に追加されたフッタ行.Cells(0).Style.TextAlign = MultiRowContentAlignment.MiddleRight
            multiRow.SetValue(x最後に追加されたフッタ行インデックス, "TbcKmkMei", FormatGroupSumTitle(group.Title.Name))

            SetAmountColumnsOfRow(x最後に追加されたフッタ行, group)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Section totals are written into the first column-footer section instead of being added as a
    ''' row, and each refresh overwrites those cells.
    ''' </summary>
    Private Sub SetTotalSum(multiRow As GcMultiRow, targetSection As Common.CD02Data.ISection)
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '列フッタ：合計部分
            Dim x最後に追加された列フッタ行 As Section = multiRow.ColumnFooters(0)
            Dim colInfo As ColumnInfo
            For Each colInfo In _colInfos
                x最後に追加された列フッタ行.Cells(colInfo.FooterCellName).Value = FormatMoney(targetSection(colInfo.Category))
            Next
            x最後に追加された列フッタ行.Cells("TbcTotalGk").Value = FormatMoney(targetSection.Sum)
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Turns one main or sub-account row into report records. Each record holds seven amount slots,
    ''' and each slot has a header, the row value, the group-footer value and the section-footer
    ''' value. Visible columns are dealt out seven at a time, one record per batch, with
    ''' ColumnHeaderGrouping set to the batch number. The row total always ends up in the seventh
    ''' slot of the last record.
    ''' </summary>
    Private Function CreateRecordsOfReport(
            section As CD02Data.ISection,
            group As CD02Data.IGroup,
            groupIndex As Integer,
            rowData As CD02Data.IRow,
            arg科目CodePrinted As Boolean,
            kamokuLeftFormatter As Func(Of String, String)
        ) As IEnumerable(Of PAB05Data)

        ' All records of the same row share HasSubRows, KamokuGrouping, the group titles and
        ' KamokuTitle; only ColumnHeaderGrouping differs between them.
        Dim xレコード作成 As Func(Of Integer, PAB05Data) =
            Function(lcolumnHeaderGrouping As Integer)
                Dim xレコード As New PAB05Data()
                xレコード.HasSubRows = rowData.HasChildren
                xレコード.ColumnHeaderGrouping = lcolumnHeaderGrouping
                xレコード.KamokuGrouping = groupIndex
                xレコード.KamokuGroupHeaderTitle = FormatGroupTitle(group.Title.Name)
                xレコード.KamokuGroupFooterTitle = FormatGroupSumTitle(group.Title.Name)
                Dim x科目タイトル As String
                ' When codes are printed, the code (indented for sub-accounts) is left-aligned in
                ' six characters before the name. For example, "101" gives "101   " and " -101"
                ' gives " -101 ", each followed by the name. Without codes the formatter is
                ' applied to the name instead.
                If arg科目CodePrinted Then
                    x科目タイトル = String.Format("{0, -6}{1}", kamokuLeftFormatter(rowData.Title.Code), rowData.Title.Name)
                Else
                    x科目タイトル = kamokuLeftFormatter(rowData.Title.Name)
                End If
                xレコード.KamokuTitle = x科目タイトル
                Return xレコード
            End Function

        ' One setter list per print slot, in slot order. Within each list, index 0 sets the
        ' header, 1 the row value, 2 the group-footer value and 3 the section-footer value. Adding
        ' a slot needs matching PAB05Data properties.
        Dim x構築列定義 As List(Of List(Of Action(Of PAB05Data, String)))
        x構築列定義 = New List(Of List(Of Action(Of PAB05Data, String))) From {
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column1Header = lheader,
                Sub(lrecord, lcol) lrecord.Column1 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column1KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column1Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column2Header = lheader,
                Sub(lrecord, lcol) lrecord.Column2 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column2KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column2Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column3Header = lheader,
                Sub(lrecord, lcol) lrecord.Column3 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column3KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column3Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column4Header = lheader,
                Sub(lrecord, lcol) lrecord.Column4 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column4KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column4Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column5Header = lheader,
                Sub(lrecord, lcol) lrecord.Column5 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column5KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column5Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column6Header = lheader,
                Sub(lrecord, lcol) lrecord.Column6 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column6KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column6Footer = lfooter
            },
            New List(Of Action(Of PAB05Data, String)) From {
                Sub(lrecord, lheader) lrecord.Column7Header = lheader,
                Sub(lrecord, lcol) lrecord.Column7 = lcol,
                Sub(lrecord, lcolFooter) lrecord.Column7KamokuFooter = lcolFooter,
                Sub(lrecord, lfooter) lrecord.Column7Footer = lfooter
            }
        }


        Dim xレコード一覧 As New List(Of PAB05Data)()


        ' The slot count comes from the setter table, so it is seven here.
        Dim xひとつのグループに収められる列数 As Integer = x構築列定義.Count
        ' Only visible columns are printed, so hiding 非課税 and 税外等 on screen also drops them from
        ' the report.
        Dim xカラム配列 = _colInfos.Where(Function(colInfo) colInfo.ColumnVisible).ToArray()
        ' This is ceiling division. Nine visible columns give 9 \ 7 = 1 with a remainder of 2, so
        ' two records; seven visible columns give exactly one record and no remainder.
        Dim xレコード数 As Integer = xカラム配列.Length \ xひとつのグループに収められる列数
        Dim xあまり列が存在するか As Boolean = False
        If ((xカラム配列.Length Mod xひとつのグループに収められる列数) > 0) Then
            xレコード数 += 1
            xあまり列が存在するか = True
        End If

        Dim x構築メイン行 As PAB05Data
        Dim v As Integer


        ' Batch idx starts at column idx * 7. With nine columns, batch 0 fills slots 1–7 with 課税1
        ' to 混合, and batch 1 fills slots 1–2 with 非課税 and 税外等.
        For idx As Integer = 0 To xレコード数 - 1
            v = idx * xひとつのグループに収められる列数
            x構築メイン行 = xレコード作成(idx)

            xレコード一覧.Add(x構築メイン行)

            Dim idx2 As Integer
            Dim x残り列数 As Integer = xカラム配列.Length - v
            Dim loopMax As Integer
            ' The last batch fills only as many slots as there are columns left; later slots stay
            ' unset.
            If (x残り列数 > xひとつのグループに収められる列数) Then
                loopMax = xひとつのグループに収められる列数
            Else
                loopMax = x残り列数
            End If
            Dim x構築列定義ひとつ As List(Of Action(Of PAB05Data, String))
            Dim x構築列定義のインデックス As Integer
            For idx2 = 0 To loopMax - 1
                x構築列定義のインデックス = idx2
                x構築列定義ひとつ = x構築列定義(x構築列定義のインデックス)

                x構築列定義ひとつ(0).Invoke(x構築メイン行, xカラム配列(v + idx2).PrintingColumnHeaderText)
                x構築列定義ひとつ(1).Invoke(x構築メイン行, FormatMoney(rowData(xカラム配列(v + idx2).Category)))
                x構築列定義ひとつ(2).Invoke(x構築メイン行, FormatMoney(group(xカラム配列(v + idx2).Category)))
                x構築列定義ひとつ(3).Invoke(x構築メイン行, FormatMoney(section(xカラム配列(v + idx2).Category)))
            Next

        Next

        Dim x最後に使用した行 As PAB05Data
        ' A partial last batch uses at most six slots, leaving the seventh free for the total. A
        ' full last batch, e.g. seven visible columns, forces an extra record whose
        ' ColumnHeaderGrouping equals the record count and which holds only the total. With no
        ' visible columns, that extra record is the only one.
        If xあまり列が存在するか Then
            x最後に使用した行 = xレコード一覧.Last
        Else
            x最後に使用した行 = xレコード作成(xレコード数)
            xレコード一覧.Add(x最後に使用した行)
        End If
        Dim x合計列定義 As List(Of Action(Of PAB05Data, String)) = x構築列定義.Last
        x合計列定義(0).Invoke(x最後に使用した行, "科　目　合　計")
        x合計列定義(1).Invoke(x最後に使用した行, FormatMoney(rowData.Sum))
        x合計列定義(2).Invoke(x最後に使用した行, FormatMoney(group.Sum))
        x合計列定義(3).Invoke(x最後に使用した行, FormatMoney(section.Sum))
        Return xレコード一覧
    End Function

    ''' <summary>
    ''' Main rows print their code or name unchanged.
    ''' </summary>
    Private Function CreateMainRecordsOfReport(
            section As CD02Data.ISection,
            group As CD02Data.IGroup,
            groupIndex As Integer,
            mainRow As CD02Data.IRow,
            arg科目CodePrinted As Boolean) As IEnumerable(Of PAB05Data)
        Return Me.CreateRecordsOfReport(
            section,
            group,
            groupIndex,
            mainRow,
            arg科目CodePrinted,
            Function(ltext) ltext
        )
    End Function

    ''' <summary>
    ''' Sub-account rows get the " -" prefix on whichever of code or name is printed.
    ''' </summary>
    Private Function CreateSubRecordsOfReport(
            section As CD02Data.ISection,
            group As CD02Data.IGroup,
            groupIndex As Integer,
            subRow As CD02Data.IRow,
            arg科目CodePrinted As Boolean) As IEnumerable(Of PAB05Data)
        Return Me.CreateRecordsOfReport(
            section,
            group,
            groupIndex,
            subRow,
            arg科目CodePrinted,
            Function(ltext) Format補助科目Indent(ltext)
        )
    End Function

    ''' <summary>
    ''' F1 runs the print flow. It picks the statement part from the active tab and the section by
    ''' the grid's rule, and rejects an empty section with AZM004E. It then opens FF01Form for the
    ''' settings and prints or previews. Any exception is logged with ZZM499E and passed to
    ''' BRAExceptionHandler.
    ''' </summary>
    Private Sub CD02Form_ClickBtnF1(sender As Object, e As EventArgs) Handles Me.ClickBtnF1
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Me.BtnF1.Focus()

            Dim xフォーム As FF01Form
            Dim x終了区分 As String
            ' The caller screen id is put into the session before FF01Form opens.
            BRASession.SetAttribute("NCJ.IF_FF01SenimotoGamen", "CD02")

            Dim 計算書部1 As Common.CD02Data.IKeisansho
            If (Me.TabCtrlSekiTsKmk.SelectedTab Is Me.TabPageTsTshKmk) Then
                ' 貸借対照表科目部
                計算書部1 = Me._domainModel.貸借対照表科目部
            Else
                ' 損益計算書科目部
                計算書部1 = Me._domainModel.損益計算書科目部
            End If

            Dim x現在の税区分 = CType(Me.CmbZeiritsuKubun.SelectedItem, ZeiritsuKubunInfo)
            Dim 出力対象セクション As Common.CD02Data.ISection
            If (x現在の税区分.IsSumInfo OrElse _available税区分CodeCollection.税率Collection.Count <= 2) Then
                出力対象セクション = 計算書部1.Sum
            Else
                出力対象セクション = 計算書部1(x現在の税区分.税率.Value)
            End If

            If (Not 出力対象セクション.HasChildren) Then
                BRAMsgBox.Show(Me, "AZM004E", New String() {})
                Return
            End If

            xフォーム = New FF01Form()
            xフォーム.ShowDialog()
            xフォーム.Dispose()
            ' FF01Form reports how it closed through this session key. ToString throws if the
            ' attribute is absent, and the outer Catch handles that.
            x終了区分 = BRASession.GetAttribute("NCJ.IF_FF01_CloseKbn").ToString()

            ' Only close kinds "4" and "3" lead to output; for any other value the flow goes
            ' straight to removing the session keys.
            If x終了区分 = "4" OrElse x終了区分 = "3" Then
                Dim x起動プリンタ情報 As System.Drawing.Printing.PrinterSettings =
                    DirectCast(BRASession.GetAttribute("NCJ.IF_Printer"),
                               System.Drawing.Printing.PrinterSettings)
                If (Not x起動プリンタ情報.IsValid) Then
                    BRAMsgBox.Show(Me, "ZZM002E", New String() {})
                    Return
                End If

                ' The four named duplex modes are kept; any other value is replaced by Simplex
                ' before printing.
                Select Case x起動プリンタ情報.Duplex
                    Case System.Drawing.Printing.Duplex.Default, System.Drawing.Printing.Duplex.Horizontal, System.Drawing.Printing.Duplex.Simplex, System.Drawing.Printing.Duplex.Vertical
                    Case Else
                        x起動プリンタ情報.Duplex = System.Drawing.Printing.Duplex.Simplex
                End Select
                ' The report is printed in landscape whatever the printer's default orientation.
                x起動プリンタ情報.DefaultPageSettings.Landscape = True
                Dim xプリント範囲 = BRASession.GetAttribute("NCJ.IF_PrintHani").ToString()
                ' CInt and CBool throw on a missing or non-convertible attribute, which ends the
                ' flow in the Catch.
                Dim xプリント頁始 As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageStart"))
                Dim xプリント頁終 As Integer = CInt(BRASession.GetAttribute("NCJ.IF_PrintPageEnd"))
                Dim xプリント日付表示可否Flg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintDateFlg"))
                Dim xプリント日付文字列 As String = BRASession.GetAttribute("NCJ.IF_PrintDateString").ToString()
                Dim xプリント事業主名表示Flg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintJgynusiMeiFlg"))
                Dim xプリント科目コード表示Flg = CBool(BRASession.GetAttribute("NCJ.IF_PrintKmkCdFlg"))
                Dim xプリント会員番号表示Flg As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_PrintKainNoFlg"))

                '印刷処理//////////////////////////////////////////////////////////////////////////////
                Dim x印刷 As New PrintCommon() '共通印刷クラスの呼び出し
                x印刷.GamenId = "CD02" '画面ID設定
                x印刷.ReportDoc = New PAB05Report() 'ｸﾘｽﾀﾙレポート名

                ' Records follow section order. For each group, every main row's records come
                ' first, each immediately followed by its sub-account records when 補助科目Visible.
                Dim x明細レコード As New List(Of Common.PAB05Data)
                '区分名一覧（税額など）を取得しループする
                Dim x科目部Tuples As IEnumerable(Of Tuple(Of CD02Data.IGroup, Integer)) = _
                    出力対象セクション.Select(Function(litem, lindex) Tuple.Create(litem, lindex))
                ' The group index is the group's position in the section, counting groups without
                ' rows, and becomes KamokuGrouping of each record.
                For Each x科目部 As Tuple(Of CD02Data.IGroup, Integer) In x科目部Tuples
                    Dim x内包するグループ = x科目部.Item1
                    Dim x現在のインデックス = x科目部.Item2
                    For Each xMainRow As Common.CD02Data.IRow In x内包するグループ
                        Dim x構築メイン行 As IEnumerable(Of PAB05Data) = CreateMainRecordsOfReport(出力対象セクション, x内包するグループ, x現在のインデックス, xMainRow, xプリント科目コード表示Flg)
                        x明細レコード.AddRange(x構築メイン行)
                        If 補助科目Visible Then
                            For Each xSubRow As Common.CD02Data.IRow In xMainRow.Children
                                Dim x構築子供行 As IEnumerable(Of PAB05Data) = CreateSubRecordsOfReport(出力対象セクション, x内包するグループ, x現在のインデックス, xSubRow, xプリント科目コード表示Flg)
                                x明細レコード.AddRange(x構築子供行)
                            Next
                        End If
                    Next
                Next

                x印刷.MeisaiData = x明細レコード

                '**************************************************************************
                '**  印刷用パラメタ　ヘッダー部の設定
                '**************************************************************************

                '**  FETCH_01・ヘッダオブジェクト　パラメタIDKEYとその値
                Dim xヘッダー辞書 As New System.Collections.Specialized.StringDictionary

                ' タイトル
                Dim x見出し名 As String
                ' 課税以外 is not counted as an active rate. With more than one active rate, the
                ' section's own Title goes into the heading. Otherwise the first rate found in the
                ' order 10%, reduced 8%, 8%, 5% is named; e.g. a collection of 税率10pc and 課税以外
                ' gives "《 消費税等区分計算書 １０％ 》".
                Dim x活動中の税率数 As Integer =
                    _available税区分CodeCollection.税率Collection.Where(Function(rate) rate <> ZeikubunIDBaseNumber.課税以外).Count()
                If (x活動中の税率数 > 1) Then
                    x見出し名 = " " & 出力対象セクション.Title
                ElseIf _available税区分CodeCollection.Contains税率(ZeikubunIDBaseNumber.税率10pc) Then
                    x見出し名 = " １０％"
                ElseIf _available税区分CodeCollection.Contains税率(ZeikubunIDBaseNumber.税率軽減8pc) Then
                    x見出し名 = " 軽減８％"
                ElseIf _available税区分CodeCollection.Contains税率(ZeikubunIDBaseNumber.税率8pc) Then
                    x見出し名 = " ８％"
                ElseIf _available税区分CodeCollection.Contains税率(ZeikubunIDBaseNumber.税率5pc) Then
                    x見出し名 = " ５％"
                Else
                    x見出し名 = String.Empty
                End If
                xヘッダー辞書.Add("TxtPrintTitle", "《 消費税等区分計算書" & x見出し名 & " 》")

                If (xプリント日付表示可否Flg) Then
                    ' Once 決算整理Done is set, the printed date is wrapped in asterisks. With the
                    ' date flag off, an empty string is sent instead.
                    If (_domainModel.決算整理Done) Then
                        xヘッダー辞書.Add("TxtPrintDate", "*" + xプリント日付文字列 + "*")
                    Else
                        xヘッダー辞書.Add("TxtPrintDate", xプリント日付文字列)
                    End If
                Else
                    xヘッダー辞書.Add("TxtPrintDate", String.Empty)
                End If

                If (xプリント事業主名表示Flg) Then
                    xヘッダー辞書.Add("TxtJgynusiMei", _domainModel.事業主名)
                Else
                    xヘッダー辞書.Add("TxtJgynusiMei", String.Empty)
                End If

                ' 事業所名 is printed unconditionally, unlike the owner name and member number, which
                ' follow their flags.
                xヘッダー辞書.Add("TxtJgyshoMei", _domainModel.事業所名)

                If (xプリント会員番号表示Flg) Then
                    xヘッダー辞書.Add("TxtKainNo", _domainModel.会員番号)
                Else
                    xヘッダー辞書.Add("TxtKainNo", String.Empty)
                End If

                xヘッダー辞書.Add("StkTermFrom", NXDateFormat.Format("yyyy年M月d日", _domainModel.StartDate, NXDateFormatAttribute.DEFAULT))
                xヘッダー辞書.Add("StkTermTo", NXDateFormat.Format("yyyy年M月d日", _domainModel.EndDate, NXDateFormatAttribute.DEFAULT))
                ' The header also names the printed statement part by its Title.
                xヘッダー辞書.Add("SonekiTaisyakuKbn", 計算書部1.Title)

                x印刷.HeaderData = xヘッダー辞書

                '**************************************************************************
                '**  印刷用パラメタ　帳票部の設定
                '**************************************************************************
                x印刷.Printer = x起動プリンタ情報

                ' Range "1" sends 0 for both the start and end page. Any other range uses the page
                ' numbers chosen in FF01Form.
                If xプリント範囲 = "1" Then
                    '全頁印刷
                    x印刷.StartPage = 0
                    x印刷.EndPage = 0
                Else
                    x印刷.StartPage = xプリント頁始
                    x印刷.EndPage = xプリント頁終
                End If

                '画面選択により印刷(4)かプレビュー(3)を分ける
                If x終了区分 = "4" Then
                    x印刷.Print()
                Else
                    x印刷.Preview()
                End If


            End If
            '---voパラメタから削除する-------
            BRASession.RemoveAttribute("NCJ.IF_FF01SenimotoGamen")
            ' These keys are removed whether output was produced or the dialog was cancelled.
            BRASession.RemoveAttribute("NCJ.IF_FF01_CloseKbn")
            BRASession.RemoveAttribute("NCJ.IF_Printer")
            BRASession.RemoveAttribute("NCJ.IF_PrintHani")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageStart")
            BRASession.RemoveAttribute("NCJ.IF_PrintPageEnd")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintDateString")
            BRASession.RemoveAttribute("NCJ.IF_PrintKmkCdFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintJgynusiMeiFlg")
            BRASession.RemoveAttribute("NCJ.IF_PrintKainNoFlg")
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the current period as "yyyyMMdd～yyyyMMdd" and the sub-account choice to CD01Form
    ''' through the session, and shows it modally. It then reads back the sub-account flag and the
    ''' new start and end dates.
    ''' </summary>
    Private Sub BtnStkk_Click(sender As Object, e As EventArgs) Handles BtnStkk.Click
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            BRASession.SetAttribute("NCJ.IF_GamenID", "CD02")

            Dim x開始YYYYMMDD As String = NXDateFormat.Format("yyyyMMdd",
                _domainModel.StartDate, NXDateFormatAttribute.DEFAULT)
            Dim x終了YYYYMMDD As String = NXDateFormat.Format("yyyyMMdd",
                _domainModel.EndDate, NXDateFormatAttribute.DEFAULT)
            Dim x表示期間 As String = x開始YYYYMMDD + "～" + x終了YYYYMMDD
            BRASession.SetAttribute("NCJ.IF_StkTerm", x表示期間)

            ' Combo index 0 maps to True, the same mapping as in UpdateForm.
            If Me.CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", True)
            Else
                BRASession.SetAttribute("NCJ.IF_HjkmkStrk", False)
            End If

            Dim xフォーム As New CD01Form(Me.MdiParent)
            xフォーム.ShowDialog()
            xフォーム.Dispose()

            ' ダイアログボックスから補助科目の表示・非表示指定を取得する 
            補助科目Visible = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)

            ' ダイアログボックスから指定期間を取得
            Dim x開始 As Date =
                DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermFrom"), Date)
            ' DirectCast requires the stored values to be a Boolean and Dates. A missing or
            ' differently typed attribute throws, and the Catch logs it.
            Dim x終了 As Date =
                DirectCast(BRASession.GetAttribute("NCJ.IF_StkTermTo"), Date)

            ' 指定期間の再設定
            Me._domainModel.Update(x開始, x終了)
            ' After the model gets the new period, focus returns to the grid on the active tab.
            Me.FocusOnSelectedMultiRow()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter commits the choice the same way a mouse selection does.
    ''' </summary>
    Private Sub CmbHjkmkHyoji_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbKmkHjkmkHyoji.KeyDown
        If e.KeyCode = Keys.Enter Then
            CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows sub-accounts. The property setter raises 補助科目VisibleChanged only when the
    ''' value actually changes.
    ''' </summary>
    Private Sub CmbKmkHjkmkHyoji_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbKmkHjkmkHyoji.SelectionChangeCommitted
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If Me.CmbKmkHjkmkHyoji.SelectedIndex = 0 Then
                補助科目Visible = True
            Else
                補助科目Visible = False
            End If
            Me.FocusOnSelectedMultiRow()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter commits the rate choice the same way a mouse selection does.
    ''' </summary>
    Private Sub CmbZeiritsuKubun_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbZeiritsuKubun.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CmbZeiritsuKubun_SelectionChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A rate change can switch both the section and column visibility, so the whole form is
    ''' redrawn through UpdateForm.
    ''' </summary>
    Private Sub CmbZeiritsuKubun_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbZeiritsuKubun.SelectionChangeCommitted
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Me.UpdateForm()
            Me.FocusOnSelectedMultiRow()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the session keys used with the period dialog, then closes the form.
    ''' </summary>
    Private Sub CD02Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles Me.ClickBtnEsc
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            '---voパラメタから削除する-------
            BRASession.RemoveAttribute("NCJ.IF_HjkmkStrk")
            BRASession.RemoveAttribute("NCJ.IF_StkTerm")
            BRASession.RemoveAttribute("NCJ.IF_StkTermFrom")
            BRASession.RemoveAttribute("NCJ.IF_StkTermTo")
            BRASession.RemoveAttribute("NCJ.IF_GamenIniFlg")

            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Scrolling the wheel over the tab control moves focus back to the grid of the selected tab.
    ''' </summary>
    Private Sub TabCtrlSekiTsKmk_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TabCtrlSekiTsKmk.MouseWheel
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Try
            FocusOnSelectedMultiRow()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Entering any cell replaces the form's context menu with a fresh one from
    ''' BRACommonPlayer.GetContextMenu; the other grid does the same.
    ''' </summary>
    Private Sub tblSonekiList_CellEnter(sender As Object, e As CellEventArgs) Handles tblSonekiList.CellEnter
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

    End Sub

    Private Sub tblTaisyakuList_CellEnter(sender As Object, e As CellEventArgs) Handles tblTaisyakuList.CellEnter
        Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, False)

    End Sub

    ''' <summary>
    ''' Rebuilds the whole form whenever the domain model reports a change.
    ''' </summary>
    Private Sub HandleDomainModelChanged(sender As Object, args As EventArgs)
        Me.UpdateForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole form when the sub-account flag changes, since rows are added or removed
    ''' in both grids.
    ''' </summary>
    Private Sub Handle補助科目VisibleChanged(sender As Object, args As EventArgs)
        Me.UpdateForm()
    End Sub

    ''' <summary>
    ''' Only ColumnInfo senders are acted on. The header cell named by HeaderCellName is expanded or
    ''' collapsed in the first column-header section of both grids, so the two lists keep the same
    ''' columns.
    ''' </summary>
    Private Sub HandleColumnVisibleChanged(sender As Object, args As EventArgs)
        Dim x変更された列情報 = TryCast(sender, ColumnInfo)
        If (x変更された列情報 Is Nothing) Then
            Return
        End If
        If (x変更された列情報.ColumnVisible) Then
            Me.tblSonekiList.ColumnHeaders(0).Cells(x変更された列情報.HeaderCellName).Expand()
            Me.tblTaisyakuList.ColumnHeaders(0).Cells(x変更された列情報.HeaderCellName).Expand()
        Else
            Me.tblSonekiList.ColumnHeaders(0).Cells(x変更された列情報.HeaderCellName).Collapse()
            Me.tblTaisyakuList.ColumnHeaders(0).Cells(x変更された列情報.HeaderCellName).Collapse()
        End If
    End Sub

End Class

End Namespace
