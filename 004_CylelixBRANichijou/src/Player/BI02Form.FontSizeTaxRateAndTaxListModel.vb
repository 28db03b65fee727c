' Supports a business entry form with four kinds of work: selecting all text when a date box is
' clicked or focused, resizing fonts by screen DPI, reloading tax categories after the tax
' settings dialog saves, and holding a list model for tax-category grids. The model is built from
' a code list and a preferred ID number. MapToGcMultirow writes its rows and selection into a
' MultiRow grid, and MapFromGcMultirow reads the user's selection back into the model.
Imports System.Reflection
Imports System.Collections.ObjectModel
Imports Cylelix.BRA.Nichijou.Common

Namespace Player


Partial Public Class BI02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "メンバー"

#End Region

#Region "標準ロジック"

    Private Sub TxtDateSelectAll(sender As System.Object, e As System.EventArgs) Handles TxtMenuYear.Click, TxtMenuYear.GotFocus, TxtMenuMonth.Click, TxtMenuMonth.GotFocus, TxtMenuDay.Click, TxtMenuDay.GotFocus
        ' 日付テキストボックスフォーカス処理

        ' メソッド名取得
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            ' ロガー出力：INFO ログ(メソッド開始)
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The handler reads Me.ActiveControl instead of sender, so it selects the text of
            ' whichever TextBox holds focus; if focus is on any other control type, nothing
            ' happens.
            If TypeOf (Me.ActiveControl) Is TextBox Then
                DirectCast(Me.ActiveControl, TextBox).SelectAll()
            End If
        Catch ex As Exception
            ' ロガー出力：例外ログ
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ロガー出力：INFO ログ(メソッド終了)
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Function GetDpiX() As Single
        ' A Graphics object is created and disposed on every call, so each font adjustment reads
        ' the current horizontal DPI.
        Using g = CreateGraphics()
            Return g.DpiX
        End Using
    End Function

    Private Sub adjustFontSize(ByRef ctrl As GrapeCity.Win.MultiRow.GcMultiRow, fontSize As Double)
        Dim style = ctrl.DefaultCellStyle
        ' The 96 / DpiX factor keeps the pixel height the same as at 96 DPI: at 120 DPI a
        ' requested 12 becomes 9.6 points. FontStyle.Regular drops any bold or italic. One style
        ' object is then assigned to the default, row, row-header and column-header styles.
        style.Font = New Drawing.Font(ctrl.DefaultCellStyle.Font.FontFamily, CSng(fontSize * 96 / GetDpiX()), FontStyle.Regular)
        ctrl.DefaultCellStyle = style
        ctrl.RowsDefaultCellStyle = style
        ctrl.RowsDefaultHeaderCellStyle = style
        ctrl.ColumnHeadersDefaultHeaderCellStyle = style
    End Sub

    ''' <summary>
    ''' The TextBox, NumberText, Label and Button overloads use the same DPI scaling as the grid
    ''' overload, applied to the control's own Font.
    ''' </summary>
    Private Sub adjustFontSize(ByRef ctrl As TextBox, fontSize As Double)
        ctrl.Font = New Drawing.Font(ctrl.Font.FontFamily, CSng(fontSize * 96 / GetDpiX()), FontStyle.Regular)
    End Sub

    Private Sub adjustFontSize(ByRef ctrl As Cylelix.BRA.Nichijou.Common.NumberText, fontSize As Double)
        ctrl.Font = New Drawing.Font(ctrl.Font.FontFamily, CSng(fontSize * 96 / GetDpiX()), FontStyle.Regular)
    End Sub

    Private Sub adjustFontSize(ByRef ctrl As Label, fontSize As Double)
        ctrl.Font = New Drawing.Font(ctrl.Font.FontFamily, CSng(fontSize * 96 / GetDpiX()), FontStyle.Regular)
    End Sub

    Private Sub adjustFontSize(ByRef ctrl As Button, fontSize As Double)
        ctrl.Font = New Drawing.Font(ctrl.Font.FontFamily, CSng(fontSize * 96 / GetDpiX()), FontStyle.Regular)
    End Sub

    Private Sub BtnZeikuritsu_Click(sender As System.Object, e As System.EventArgs) Handles BtnZeikuritsu.Click
        ' 税区分設定ボタン押下時

        ' メソッド名取得
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            Dim form As New AA04Form
            form.ShowDialog()

            ' Nothing is reloaded unless the dialog reports SaveClosed.
            If (form.SaveClosed) Then
                Dim commonFLayer = New Cylelix.BRA.Nichijou.Flayer.NichijouCommonFLayer
                Dim khnjh = commonFLayer.GetKhnjh(Nothing)
                Dim t014_zeikubun_seigyoList = commonFLayer.GetT014税区分制御List()
                ' The available-code collection is rebuilt first, because the Contains checks
                ' below test against it.
                _available税区分CodeCollection = New SortedZeikubunCodeCollection(khnjh, t014_zeikubun_seigyoList)

                InitTblKrktzKbnList()
                InitTblKsktzKbnList()

                ' Row 0 of TblMenuNyryList must exist; otherwise the exception goes to the catch
                ' block. TryCast gives Nothing if a cell holds something other than a
                ' DisplayItem(Of ZeikubunCode).
                Dim itemKkrktKbn = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn").Value, Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode))
                Dim itemKsktKbn = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn").Value, Cylelix.BRA.Common.Player.DisplayItem(Of ZeikubunCode))
                ' A tax category chosen earlier is cleared only when the reloaded collection no
                ' longer contains it. Empty cells are left as they are.
                If Not IsNothing(itemKkrktKbn) AndAlso Not _available税区分CodeCollection.Contains(itemKkrktKbn.Value) Then
                    TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn").Value = Nothing
                End If
                If Not IsNothing(itemKsktKbn) AndAlso Not _available税区分CodeCollection.Contains(itemKsktKbn.Value) Then
                    TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn").Value = Nothing
                End If
            End If
            form.Dispose()
            form = Nothing

        Catch ex As Exception
            ' ロガー出力：例外ログ
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            ' 例外ハンドラ
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ロガー出力：INFO ログ(メソッド終了)
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Keeps the tax-code rows and the selected index apart from the grid, so a selection can be
    ''' restored when the grid is refilled.
    ''' </summary>
    Private Class ZeikubunListSpreadModel
        ''' <summary>IDNumber が表示される行の名前を設定する。</summary>
        Public Property IDNumberCellName As String
        ''' <summary>Name が表示される行の名前を設定する。</summary>
        Public Property NameCellName As String
        ''' <summary>データ行のコレクションを保持します。</summary>
        Public ReadOnly Property Rows As ReadOnlyCollection(Of Row)
        ''' <summary>
        ''' This raw index may be out of range; callers read it through SelectedIndex, which clamps
        ''' it.
        ''' </summary>
        Private _selected As Integer
        ''' <summary>現在選択されている行番号を返します。</summary>
        Public ReadOnly Property SelectedIndex As Integer
            Get
                ' Clamps into the range -1 to Count-1: 5 with three rows becomes 2, and with no
                ' rows any index becomes -1.
                If _selected >= _rows.Count Then
                    _selected = _rows.Count - 1
                ElseIf _selected < -1 Then
                    _selected = -1
                End If
                Return _selected
            End Get
        End Property
        ''' <summary>現在選択されている行を返します。何も選択されていない場合は null を返します。</summary>
        Public ReadOnly Property SelectedRow As Row
            Get
                If SelectedIndex = -1 Then Return Nothing
                Return Rows(SelectedIndex)
            End Get
        End Property

        Public Sub New(codeList As IEnumerable(Of ZeikubunCode),
                       initIDNumber As Byte?,
                       idNumberCellName As String,
                       nameCellName As String)
            _idNumberCellName = idNumberCellName
            _nameCellName = nameCellName
            ' Defaults to the first row, used when initIDNumber is Nothing or matches no code.
            _selected = 0
            Dim rowList As New List(Of Row)
            For Each code In codeList
                Dim idNumber As Byte = code.IDNumber
                ' When initIDNumber is Nothing, the Boolean? comparison gives Nothing, and
                ' GetValueOrDefault turns that into False. With IDs 1, 3, 5 and initIDNumber 3,
                ' _selected becomes 1. If IDs repeat, the last match wins.
                If (idNumber = initIDNumber).GetValueOrDefault Then
                    _selected = rowList.Count
                End If
                rowList.Add(New Row(code, idNumberCellName, nameCellName))
            Next
            _rows = New ReadOnlyCollection(Of Row)(rowList)
        End Sub

        Public Sub MapToGcMultirow(multirow As GrapeCity.Win.MultiRow.GcMultiRow)
            ' The grid is cleared first, so each grid row index equals the model row index, which
            ' the SelectedIndex comparison relies on.
            multirow.Rows.Clear()
            For Each modelRow In Rows
                Dim index As Integer = multirow.Rows.Add
                Dim rowFormsSpread = multirow.Rows(index)
                modelRow.MapToGcMultirow(rowFormsSpread)
                If index = SelectedIndex Then
                    rowFormsSpread.Selected = True
                    ' Scrolls the grid so the selected row is the first row shown.
                    multirow.FirstDisplayedCellPosition = New GrapeCity.Win.MultiRow.CellPosition(index, 0)
                End If
            Next
        End Sub

        Public Sub MapFromGcMultirow(multirow As GrapeCity.Win.MultiRow.GcMultiRow)
            If multirow.SelectedRows.Count > 0 Then
                ' Only the first selected grid row is used. With no selection, the value becomes
                ' -1.
                _selected = multirow.SelectedRows(0).Index
            Else
                _selected = -1
            End If
        End Sub

        Public Class Row
            ''' <summary>IDNumber が表示されるセルの名前を設定する。</summary>
            Public Property IDNumberCellName As String
            ''' <summary>Name が表示されるセルの名前を設定する。</summary>
            Public Property NameCellName As String
            ''' <summary>区分コードを返します。</summary>
            Public ReadOnly Property Code As ZeikubunCode

            Public Sub New(code As ZeikubunCode,
                           idNumberCellName As String,
                           nameCellName As String)
                Me.Code = code
                Me.IDNumberCellName = idNumberCellName
                Me.NameCellName = nameCellName
            End Sub

            ''' <summary>
            ''' The ID cell receives Code.DisplayedNumber rather than the IDNumber used for matching
            ''' in the model's constructor.
            ''' </summary>
            Public Sub MapToGcMultirow(row As GrapeCity.Win.MultiRow.Row)
                row.Cells(IDNumberCellName).Value = Code.DisplayedNumber
                row.Cells(NameCellName).Value = Code.Name
            End Sub
        End Class
    End Class
End Class

End Namespace
