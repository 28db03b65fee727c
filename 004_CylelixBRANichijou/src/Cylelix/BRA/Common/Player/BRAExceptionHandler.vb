Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' 画面の例外処理
    ''' </summary>
    ''' <remarks>
    ''' 画面のイベント処理の最後の Catch から呼ばれ、例外のメッセージを表示する。
    ''' ログは呼び出し元が出力済み。
    ''' </remarks>
    Public Class BRAExceptionHandler
#Region "定数"
        ''' <summary>システムエラーのメッセージID</summary>
        Private Const SYSTEM_ERROR_ID As String = "ZZM499E"
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 例外のメッセージを表示する
        ''' </summary>
        ''' <param name="owner">メッセージの親ウィンドウ（Nothing 可）</param>
        ''' <param name="ex">例外</param>
        ''' <remarks>
        ''' BRASystemException・BRAApplicationException はそのメッセージID と引数で、それ以外は
        ''' システムエラーとして表示する。この処理から例外は投げない。
        ''' </remarks>
        Public Shared Sub Execute(owner As IWin32Window, ex As Exception)
            ' The whole body is guarded so a failure while building or showing the message never
            ' reaches the caller's Catch.
            Try
                Dim messageId As String = Nothing
                Dim messageArgs As String() = Nothing
                ' Any other exception type, including Nothing, leaves messageId empty and falls to
                ' the system error below.
                If TypeOf ex Is BRASystemException Then
                    messageId = DirectCast(ex, BRASystemException).MessageID
                    messageArgs = DirectCast(ex, BRASystemException).GetMessageArgs()
                ElseIf TypeOf ex Is BRAApplicationException Then
                    messageId = DirectCast(ex, BRAApplicationException).MessageID
                    messageArgs = DirectCast(ex, BRAApplicationException).GetMessageArgs()
                End If

                ' A BRA exception that carries an empty ID also shows the system error instead of
                ' an empty message.
                If String.IsNullOrEmpty(messageId) Then
                    BRAMsgBox.Show(owner, SYSTEM_ERROR_ID)
                Else
                    ' Nothing arguments are replaced by an empty array so BRAMsgBox always
                    ' receives an array.
                    BRAMsgBox.Show(owner, messageId, If(messageArgs, New String() {}))
                End If
            Catch handlerEx As Exception
                ' メッセージを表示できない場合も呼び出し元へは例外を返さない
                System.Diagnostics.Trace.WriteLine(handlerEx.ToString())
            End Try
        End Sub
#End Region
    End Class
End Namespace
