Imports System.Text
Imports System.Windows.Forms
Imports Hitachi.Cocktail.NXpand.Base

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' ログ出力クラス
    ''' </summary>
    ''' <remarks>
    ''' NXLogger("NXExLog") の薄いラッパー。メッセージIDはメッセージ定義の文言を付けて出力する。
    ''' 全ての Finally から呼ばれるため、ログが書けない場合も呼出し元へ例外を返さない。
    ''' </remarks>
    Public Class BRALogger

        ''' <summary>ロガー名</summary>
        Public Const LOGGER_NAME As String = "NXExLog"

        ''' <summary>
        ''' Nothing when construction failed; Write then does nothing.
        ''' </summary>
        Private _logger As NXLogger

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="currentClassName">クラス名</param>
        Public Sub New(currentClassName As String)
            ' Uses the main log name.
            Me.New(currentClassName, LOGGER_NAME)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            ' No class name is recorded.
            Me.New(String.Empty, LOGGER_NAME)
        End Sub

        ''' <summary>
        ''' コンストラクタ（ロガー名指定）
        ''' </summary>
        ''' <param name="currentClassName">クラス名</param>
        ''' <param name="loggerName">ロガー名</param>
        Protected Sub New(currentClassName As String, loggerName As String)
            ' Any failure while creating or setting up the logger is absorbed, so constructing
            ' never throws and later writes are skipped.
            Try
                _logger = New NXLogger(loggerName)
                _logger.ClientIPAddress = Nothing
                ' The Windows user name of the current session goes into each entry.
                _logger.UserID = SystemInformation.UserName
                _logger.CurrentClassName = currentClassName
            Catch ex As Exception
                ' ロガーが作成できない場合はログを出力しない
                _logger = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' 情報ログを出力する
        ''' </summary>
        ''' <param name="methodName">メソッド名</param>
        ''' <param name="messageKey">メッセージキー（"METHOD_START" 等、またはメッセージID）</param>
        ''' <param name="args">メッセージ引数（String、String() または Nothing）</param>
        ''' <param name="ex">例外</param>
        Public Sub WriteInfoLog(methodName As String, messageKey As String, Optional args As Object = Nothing, Optional ex As System.Exception = Nothing)
            ' The level is only a text prefix; every level is written through the same NXLogger
            ' call.
            Write(methodName, "INFO", messageKey, args, ex)
        End Sub

        ''' <summary>
        ''' エラーログを出力する
        ''' </summary>
        ''' <param name="methodName">メソッド名</param>
        ''' <param name="ex">例外</param>
        ''' <param name="messageID">メッセージID</param>
        ''' <param name="messageParams">メッセージ引数（String、String() または Nothing）</param>
        Public Sub WriteErrorLog(methodName As String, ex As System.Exception, Optional messageID As String = Nothing, Optional messageParams As Object = Nothing)
            ' messageID may be Nothing, leaving only the level and the exception text.
            Write(methodName, "ERROR", messageID, messageParams, ex)
        End Sub

        ''' <summary>
        ''' エラーログを出力する（メッセージ引数を並べて渡す場合）
        ''' </summary>
        ''' <param name="methodName">メソッド名</param>
        ''' <param name="ex">例外</param>
        ''' <param name="messageID">メッセージID</param>
        ''' <param name="messageParam">メッセージ引数（1つ目）</param>
        ''' <param name="otherParams">メッセージ引数（2つ目以降）</param>
        Public Sub WriteErrorLog(methodName As String, ex As System.Exception, messageID As String, messageParam As String, ParamArray otherParams() As String)
            ' Joins the first argument with the rest: "a" followed by "b" and "c" becomes
            ' {"a","b","c"}.
            Dim params As New List(Of String)
            params.Add(messageParam)
            ' An explicit Nothing for the ParamArray leaves just the first argument.
            If otherParams IsNot Nothing Then
                params.AddRange(otherParams)
            End If
            Write(methodName, "ERROR", messageID, params.ToArray(), ex)
        End Sub

        ''' <summary>
        ''' 操作ログを出力する
        ''' </summary>
        ''' <param name="methodName">メソッド名</param>
        ''' <param name="value">操作された値</param>
        ''' <param name="operation">操作内容</param>
        Public Sub WriteOperaLog(methodName As String, value As String, operation As String)
            ' The operation goes in as the message key, so it is looked up in the catalog like an
            ' ID; the value follows as " value=...".
            Write(methodName, "OPERA", operation, Nothing, Nothing, value)
        End Sub

        ''' <summary>
        ''' ログ1行を組み立てて出力する
        ''' </summary>
        Private Sub Write(methodName As String, level As String, messageKey As String, args As Object, ex As System.Exception, Optional value As String = Nothing)
            Try
                ' No logger means nothing to write.
                If _logger Is Nothing Then
                    Return
                End If
                Dim sb As New StringBuilder()
                sb.Append(level)
                ' Without a key, there is no catalog lookup and no arguments are written.
                If Not String.IsNullOrEmpty(messageKey) Then
                    sb.Append(" ").Append(messageKey)
                    ' FindMessage gives Nothing when no text is found; the arguments then appear
                    ' raw, so key K with {"a","b"} gives "INFO K [a,b]".
                    Dim text As String = BRAMessageCatalog.FindMessage(messageKey, BRAMessageCatalog.ToArgs(args))
                    If text IsNot Nothing Then
                        sb.Append(" ").Append(text)
                    ElseIf args IsNot Nothing Then
                        sb.Append(" [").Append(String.Join(",", BRAMessageCatalog.ToArgs(args))).Append("]")
                    End If
                End If
                If value IsNot Nothing Then
                    sb.Append(" value=").Append(value)
                End If
                If ex IsNot Nothing Then
                    ' The exception's full ToString, stack trace included, follows on a new line.
                    sb.Append(Environment.NewLine).Append(ex.ToString())
                End If
                ' The method name is instance state, set just before each write so the entry
                ' carries the caller's method.
                _logger.CurrentMethodName = methodName
                _logger.WriteInfoLog(sb.ToString())
            Catch e As Exception
                ' ログ出力の失敗は呼出し元へ伝えない
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' SDFバージョンアップ用ログ出力クラス
    ''' </summary>
    ''' <remarks>BRALogger と同じ出力をバージョンアップ用のログ（NXVerUpLog）へ書く。</remarks>
    Public Class BRAVerUpLogger
        Inherits BRALogger

        ''' <summary>ロガー名</summary>
        Public Const VERUP_LOGGER_NAME As String = "NXVerUpLog"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="currentClassName">クラス名</param>
        Public Sub New(currentClassName As String)
            ' Same formatting as BRALogger, written to the version-up log.
            MyBase.New(currentClassName, VERUP_LOGGER_NAME)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            ' No class name is recorded.
            MyBase.New(String.Empty, VERUP_LOGGER_NAME)
        End Sub
    End Class
End Namespace
