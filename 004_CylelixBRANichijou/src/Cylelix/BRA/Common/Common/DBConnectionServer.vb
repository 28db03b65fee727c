Imports System.Data.SqlClient

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 事業団版のインデックスデータベース（SQL Server）への接続を管理するクラス
    ''' </summary>
    ''' <remarks>
    ''' 接続先サーバーは設定値 UserInfo.ServerIp（EF01 で設定するインデックス接続先）。
    ''' </remarks>
    Public NotInheritable Class DBConnectionServer

        ''' <summary>インデックスのデータベース名</summary>
        Public Const DATABASE_NAME As String = "BRAIDX"

        ''' <summary>接続</summary>
        Private Shared _connection As SqlConnection

        ''' <summary>
        ''' The private constructor blocks instances; all members are Shared, so one server
        ''' connection serves the whole process.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 接続文字列を作成する
        ''' </summary>
        ''' <param name="serverIp">サーバーのアドレス</param>
        Public Shared Function GetConnectionString(ByVal serverIp As String) As String
            ' SqlConnectionStringBuilder quotes values that contain separators, so a server string
            ' with a semicolon stays one DataSource value.
            Dim builder As New SqlConnectionStringBuilder()
            builder.DataSource = serverIp
            builder.InitialCatalog = DATABASE_NAME
            ' Integrated security logs in as the current Windows user, so no user name or password
            ' appears in the string.
            builder.IntegratedSecurity = True
            ' A 5-second timeout makes an unreachable server fail GetConnection in about 5 seconds
            ' instead of the default 15.
            builder.ConnectTimeout = 5
            Return builder.ConnectionString
        End Function

        ''' <summary>
        ''' インデックスデータベースへの接続を返す（閉じていれば開く）
        ''' </summary>
        Public Shared Function GetConnection() As SqlConnection
            ' Unlike DBConnection.GetConnection, the target is not compared, so a changed
            ' UserInfo.ServerIp takes effect only after CloseDB.
            If _connection IsNot Nothing AndAlso _connection.State = ConnectionState.Open Then
                Return _connection
            End If

            ' The check runs before CloseDB, so a missing server setting leaves any non-open
            ' connection object as it was.
            If String.IsNullOrEmpty(UserInfo.ServerIp) Then
                Throw New InvalidOperationException("UserInfo.ServerIp is not set.")
            End If

            ' This disposes a leftover connection that is no longer open, such as a broken one,
            ' before a new one is made.
            CloseDB()
            Dim conn As New SqlConnection(GetConnectionString(UserInfo.ServerIp))
            Try
                ' The connection is kept in a local until Open succeeds, so a failure never leaves
                ' a half-made object in _connection.
                conn.Open()
            Catch
                ' On failure the new object is disposed and the original exception is rethrown
                ' unchanged; _connection stays Nothing.
                conn.Dispose()
                Throw
            End Try
            _connection = conn
            Return _connection
        End Function

        ''' <summary>
        ''' 接続上でトランザクションを開始する
        ''' </summary>
        Public Shared Function BeginTransaction() As SqlTransaction
            ' The transaction is not stored anywhere, so the caller must keep it to commit or roll
            ' back.
            Return GetConnection().BeginTransaction()
        End Function

        ''' <summary>
        ''' 接続を閉じる
        ''' </summary>
        Public Shared Sub CloseDB()
            ' Close, Dispose and clear, so the next GetConnection opens a new connection from the
            ' current UserInfo.ServerIp.
            If _connection IsNot Nothing Then
                _connection.Close()
                _connection.Dispose()
                _connection = Nothing
            End If
        End Sub

    End Class

End Namespace
