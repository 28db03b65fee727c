' A GcMultiRow action bound to one key. With Enter it moves the selection down a row, wrapping
' from the last row to the first. With Tab it passes focus to the next control, and with any other
' key it does nothing. Each run writes a start and an end info log entry.
Imports Cylelix.BRA.Common.Common
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Dialog

Namespace Common
''' <summary>
''' F2MultiRowのカスタムアクション
''' </summary>
''' <remarks></remarks>
Public Class FH02CustomNext
    Implements IAction

#Region "clconst"
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' ボタンのキーコード
    ''' </summary>
    ''' <remarks></remarks>
    Private _keyCode As Keys

#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="keyCode">キーコード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal keyCode As Keys)
        ' The key is fixed at construction, so each key binding needs its own instance.
        _keyCode = keyCode
    End Sub

    ''' <summary>
    ''' 指定されたターゲットが実行できるかどうかを判断します
    ''' </summary>
    ''' <param name="target">対象のGcMultiRowオブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CanExecute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) As Boolean Implements GrapeCity.Win.MultiRow.IAction.CanExecute
        Return True
    End Function

    ''' <summary>
    ''' アクションの表示名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DisplayName() As String Implements GrapeCity.Win.MultiRow.IAction.DisplayName
        Get
            Return Me.ToString()
        End Get
    End Property

    ''' <summary>
    ''' Enterキーの場合は次の行（最後の行なら先頭の行）へ、
    ''' Tabキーの場合は次のコントロールへ移動します。
    ''' </summary>
    ''' <param name="target">対象のGcMultiRowオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub Execute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) Implements GrapeCity.Win.MultiRow.IAction.Execute
        ' 取得したメソッド名をローカル変数に設定
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' メソッド開始ログ出力
            _logger.WriteInfoLog(funcNm, "METHOD_START")

            ' An empty grid returns at once, and the Finally block still writes the end log.
            If target.RowCount = 0 Then
                Exit Sub
            End If

            ' The last-row test reads the first selected row, so at least one row must be
            ' selected; with none, SelectedRows(0) throws and the exception is rethrown after the
            ' end log. With 5 rows and row 4 selected, the selection returns to row 0; otherwise
            ' it goes down one row.
            If _keyCode = Windows.Forms.Keys.Enter Then
                'F2Multirowの最後の行かどうかを判定します
                If DirectCast(target.SelectedRows(0), GrapeCity.Win.MultiRow.Section).Index = target.RowCount - 1 Then
                    ' 操作状態に対するコマンドを取得します（選択状態移動 (先頭) 処理)
                    SelectionActions.MoveToFirstRow.Execute(target)
                Else
                    ' 操作状態に対するコマンドを取得します（選択状態移動 (下方向) 処理)
                    SelectionActions.MoveToNextRow.Execute(target)
                End If
            End If

            ' Enter and Tab are checked separately, and no other key value produces a move.
            If _keyCode = Windows.Forms.Keys.Tab Then
                'コントロール遷移(デフォルト)
                ComponentActions.SelectNextControl.Execute(target)
            End If

            Exit Sub
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace.
            Throw
        Finally
            ' メソッド終了ログ出力
            _logger.WriteInfoLog(funcNm, "METHOD_END")
        End Try

    End Sub
End Class
End Namespace
