' A Windows Forms progress dialog that, on load, starts a BackgroundWorker to run one batch job,
' chosen by the session attribute "NCJ.IF_GamenID": IB01E runs DoKurikosi and IB01F runs DoPrint.
' Each job receives the worker and the application object. Progress reports update the bar and the
' window title, and completion closes the dialog. A worker error is logged and passed to the
' shared exception handler before the dialog closes. The cancel button only requests cancellation
' after confirmation.
Option Strict On
Option Explicit On

Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Public Class IB01IFrom

    ''' <summary>
    ''' 自身の画面ＩＤ(IB01I)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CON_PGID As String = "IB01I"

    ''' <summary>共通ロジック用ロガー</summary>
    Private _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Set once in the constructor and handed unchanged to whichever batch job DoWork starts.
    ''' </summary>
    Private ReadOnly _braApp As Cylelix.BRA.Common.Common.IBRAApplication

    ''' <summary>
    ''' イニシャライザ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal braApp As Cylelix.BRA.Common.Common.IBRAApplication)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me._braApp = braApp
    End Sub

    ''' <summary>
    ''' 起動処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IB01IFrom_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Reflection yields this handler's own name, so every log entry it writes is tagged with
        ' it.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Both flags must be set before the run starts, because ReportProgress and CancelAsync
            ' throw InvalidOperationException when their flag is False.
            Me.BgwBatch.WorkerReportsProgress = True
            Me.BgwBatch.WorkerSupportsCancellation = True
            ' Returns at once; the job runs on a pool thread, so the Finally below logs METHOD_END
            ' before the batch has finished.
            Me.BgwBatch.RunWorkerAsync()

        Catch ex As Exception
            Me._logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' バッチ処理実行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BgwBatch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwBatch.DoWork
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        
        Try
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            'カルチャーを設定
            NichijouCommon.setDefaultCalture()
            ' An attribute that is missing or holds any other ID falls to Case Else, so no job
            ' runs, DoWork returns normally and RunWorkerCompleted closes the dialog straight
            ' away.
            Select Case CStr(BRASession.GetAttribute("NCJ.IF_GamenID"))
                Case "IB01E"
                    Dim pLayer = New IB01EPLayer
                    ' Runs on the worker thread; the job gets BgwBatch so it can report progress
                    ' or read CancellationPending, and nothing here touches controls directly.
                    pLayer.DoKurikosi(BgwBatch, _braApp)
                Case "IB01F"
                    Dim pLayer = New IB01FPLayer
                    pLayer.DoPrint(BgwBatch, _braApp)
                Case Else

            End Select

        Catch ex As Exception
            ' Errors caught here are logged and rethrown so that they reach e.Error in
            ' RunWorkerCompleted and are handled on the UI thread.
            Me._logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            Throw
        Finally
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' ON実行中時実行処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BgwBatch_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwBatch.ProgressChanged
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' Raised on the UI thread, so controls may be set here; a percentage outside the bar's
            ' Minimum to Maximum range makes this assignment throw, which the Catch hands to the
            ' shared handler.
            Me.PbrBatch.Value = e.ProgressPercentage
            ' For example, a report of 40 sets the title to "40%完了".
            Me.Text = e.ProgressPercentage & "%完了"

        Catch ex As Exception
            Me._logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ON終了時実行処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BgwBatch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwBatch.RunWorkerCompleted
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)


            ' Rethrowing sends a worker error to the same logging and handler, and the dialog
            ' closes after it. A cancelled run is not told apart and closes normally.
            If Not e.Error Is Nothing Then
                Throw e.Error
            End If

            Me.Close()

        Catch ex As Exception
            Me._logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            ' Closing here as well means the dialog never stays open after a failed or erroring
            ' run.
            Me.Close()
        Finally
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    '''  キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)
            '処理を中止しますか？
            If Cylelix.BRA.Common.Common.BRAMsgBox.Show(Me, "IBM027I") = DialogResult.Yes Then
                ' Disabling the button stops a second confirmation and a repeated cancel request
                ' while the job winds down.
                Me.BtnCancel.Enabled = False
                ' Only sets CancellationPending; the job stops early only if it checks that flag,
                ' and RunWorkerCompleted still fires to close the dialog.
                Me.BgwBatch.CancelAsync()
            End If

        Catch ex As Exception
            Me._logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            Me._logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

End Class
End Namespace
