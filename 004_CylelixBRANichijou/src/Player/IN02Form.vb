' Lets the user pick rows from a multi-row grid, keeping rows that share the same tag number and
' LbcFkgKbn value selected together. The F9 button selects or clears every row, and a flag tells
' the selection handler to skip its grouping during that bulk change. Both handlers keep the F9
' caption and the confirm button's enabled state in step with the selection. Escape stores a close
' marker in the session, then closes the form.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Public Class IN02Form

#Region "定数定義"

#End Region

#Region "変数定義"
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    Private _khnjhTbl As T000_khnjh
    Private _kjbnKnjkmkTbl As List(Of T002_knjkmk)
    Private _knjkmkTbl As List(Of T002_knjkmk)
    Private _swkTbl As List(Of T001_swk)
    Private _fkgKbnCdTbl As List(Of T006_cd)

    ''' <summary>
    '''ボタン押下状態
    ''' </summary>
    ''' <remarks></remarks>
    Private _isBtnF9Click As Boolean

#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf IN02Form_Load
        AddHandler BtnEnter.Click, AddressOf BtnEnter_Click
    End Sub

#Region "Myイベント"

    Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click


        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

            'チェックフラグ
            Dim isCheckFlg As Boolean = True
            '選択解除
            _isBtnF9Click = True

            ' This loop only checks whether every row is already selected; with an empty grid the
            ' flag stays True, so the clear branch runs and the confirm button is disabled.
            For i As Integer = 0 To TblKjAnbnSwkKktiList.RowCount - 1

                'チェックフラグをOFF
                If Not TblKjAnbnSwkKktiList.Rows(i).Selected Then

                    isCheckFlg = False

                End If

            Next
            ' Any cell edit in progress is ended before rows are selected in bulk.
            TblKjAnbnSwkKktiList.EndEdit()
            ' Example: with three rows of which two are selected, the flag is False, so all three
            ' become selected, the confirm button is enabled and the caption becomes "全解除".
            If isCheckFlg Then
                For i As Integer = 0 To TblKjAnbnSwkKktiList.RowCount - 1

                    TblKjAnbnSwkKktiList.Rows(i).Selected = False

                Next
                BtnEnter.Enabled = False
                BtnF9.Caption = "全選択"
            Else

                For i As Integer = 0 To TblKjAnbnSwkKktiList.RowCount - 1

                    TblKjAnbnSwkKktiList.Rows(i).Selected = True

                Next
                BtnEnter.Enabled = True
                BtnF9.Caption = "全解除"
            End If
            ' Resetting the flag lets later user clicks reach the grouping logic again.
            _isBtnF9Click = False
        Catch ex As Exception

            _logger.WriteErrorLog(mName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' The marker is set before Close, so it is already in the session when the form closes.
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click

        'メソッド名取得
        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
            'セッションに値を設定
            BRASession.SetAttribute("NCJ.IF_BA01ButtonKbnFlag", "閉じる")
            '自分を閉じるクローズ
            Me.Close()


        Catch ex As Exception
            'ログ出力
            _logger.WriteErrorLog(mName, ex, "ZZM499E")
            '例外処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "制御イベント"
    ''' <summary>
    ''' 選択行変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TblKjAnbnSwkKktiList_SelectionChanged(sender As Object, e As EventArgs) Handles TblKjAnbnSwkKktiList.SelectionChanged
        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

            ' During the F9 bulk change, grouping is skipped so the select-all or clear-all result
            ' stands.
            If _isBtnF9Click Then
                Return
            End If

            ' Only the first selected row decides the group; nothing happens when no row is
            ' selected or that row has no tag.
            If TblKjAnbnSwkKktiList.SelectedRows.Count <= 0 OrElse TblKjAnbnSwkKktiList.SelectedRows(0).Tag Is Nothing Then
                Return
            End If
            Dim selectedRow As Row
            Dim FkgKbn As String = TblKjAnbnSwkKktiList.SelectedRows(0).Cells("LbcFkgKbn").Value
            Dim KjAnbnCd As Integer = CType(TblKjAnbnSwkKktiList.SelectedRows(0).Tag, IN02ToBA01SwkData).No


            ' Example: rows tagged (1, "A"), (1, "A"), (1, "B"), (2, "A"); clicking the first row
            ' selects the first two and clears the rest, so the caption shows "全選択" and the
            ' confirm button is enabled.
            For i As Integer = 0 To TblKjAnbnSwkKktiList.Rows.Count - 1
                selectedRow = TblKjAnbnSwkKktiList.Rows(i)
                If CType(selectedRow.Tag, IN02ToBA01SwkData).No = KjAnbnCd AndAlso CType(selectedRow.Cells("LbcFkgKbn").Value, String) = FkgKbn Then
                    selectedRow.Selected = True

                Else

                    selectedRow.Selected = False
                End If

            Next

            ' The caption offers clear-all only when every row is selected; the confirm button is
            ' enabled whenever at least one row is.
            Dim IsAllSelected As Boolean = TblKjAnbnSwkKktiList.Rows.All(Function(row) row.Selected)
            If IsAllSelected Then
                BtnF9.Caption = "全解除"
            Else
                BtnF9.Caption = "全選択"
            End If
            IsAllSelected = False
            IsAllSelected = TblKjAnbnSwkKktiList.Rows.Any(Function(row) row.Selected)
            If IsAllSelected Then
                BtnEnter.Enabled = True
            Else
                BtnEnter.Enabled = False
            End If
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
