Imports System.Data.SqlServerCe
Imports System.IO

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' データファイル（SDF）への接続を管理するクラス
    ''' </summary>
    ''' <remarks>
    ''' 接続は一つだけ持ち、UserInfo.SdfFilePath が指すファイルに開く。
    ''' 接続先を替えるときは呼び出し側が CloseDB してから UserInfo.SdfFilePath を替える。
    ''' </remarks>
    Public NotInheritable Class DBConnection

        ''' <summary>接続</summary>
        Private Shared _connection As SqlCeConnection

        ''' <summary>接続中のファイルパス</summary>
        Private Shared _connectedPath As String

        ''' <summary>BeginTransaction で開始したトランザクション</summary>
        Private Shared _transaction As SqlCeTransaction

        ''' <summary>
        ''' The private constructor blocks instances; every member is Shared, so one connection and
        ''' one transaction reference serve every caller in the process.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 接続文字列を作成する
        ''' </summary>
        ''' <param name="sdfFilePath">データファイルのパス</param>
        Public Shared Function GetConnectionString(ByVal sdfFilePath As String) As String
            ' Only the file path goes into the string, with no password or other options;
            ' "C:\data\a.sdf" becomes "Data Source=C:\data\a.sdf".
            Return "Data Source=" & sdfFilePath
        End Function

        ''' <summary>
        ''' UserInfo.SdfFilePath への接続を返す（閉じていれば開く）
        ''' </summary>
        Public Shared Function GetConnection() As SqlCeConnection
            ' The path is read once, so the comparison, the empty check and the recorded path
            ' below all use the same value even if UserInfo changes meanwhile.
            Dim sdfFilePath As String = UserInfo.SdfFilePath

            ' An existing connection is reused only when it is open and points at the current
            ' path; any other state falls through and a new connection is built.
            If _connection IsNot Nothing AndAlso _connection.State = ConnectionState.Open Then
                ' String.Equals is ordinal and case-sensitive, so "C:\A.sdf" and "c:\a.sdf" count
                ' as different files and the connection is closed and reopened.
                If String.Equals(_connectedPath, sdfFilePath) Then
                    Return _connection
                End If
                ' 接続先が替わったので開き直す
                CloseDB()
            End If

            ' This check comes after the old connection was closed: if the path is cleared while a
            ' connection to "a.sdf" is open, that connection is closed first and then this
            ' exception is thrown.
            If String.IsNullOrEmpty(sdfFilePath) Then
                Throw New InvalidOperationException("UserInfo.SdfFilePath is not set.")
            End If

            ' This handles a connection object that exists but is not open, for example one whose
            ' Open failed on an earlier call; it is disposed before being replaced.
            If _connection IsNot Nothing Then
                _connection.Dispose()
            End If
            ' If this Open throws, _connection keeps the new unopened object, and the next call
            ' disposes it at the check above and tries again.
            _connection = New SqlCeConnection(GetConnectionString(sdfFilePath))
            _connection.Open()
            ' The path is recorded only after Open has succeeded, so _connectedPath always names a
            ' file that actually opened.
            _connectedPath = sdfFilePath
            Return _connection
        End Function

        ''' <summary>
        ''' 接続上でトランザクションを開始する
        ''' </summary>
        Public Shared Function BeginTransaction() As SqlCeTransaction
            ' The new transaction replaces any earlier reference without committing or rolling it
            ' back; GetActiveTransaction reports only the latest one.
            _transaction = GetConnection().BeginTransaction()
            Return _transaction
        End Function

        ''' <summary>
        ''' 指定の接続で実行中の（BeginTransaction で開始し、まだ終わっていない）トランザクションを返す
        ''' </summary>
        ''' <param name="conn">接続</param>
        ''' <returns>無ければ Nothing</returns>
        Friend Shared Function GetActiveTransaction(ByVal conn As IDbConnection) As SqlCeTransaction
            ' Is compares references, so after a reopen to another file the old transaction no
            ' longer matches the new connection and Nothing is returned.
            If _transaction IsNot Nothing AndAlso conn IsNot Nothing _
                AndAlso _transaction.Connection Is conn Then
                Return _transaction
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' 接続の状態を返す
        ''' </summary>
        Public Shared Function GetConnectionState() As ConnectionState
            ' Before the first GetConnection or after CloseDB the field is Nothing; this reports
            ' Closed instead of failing on a null reference.
            If _connection Is Nothing Then
                Return ConnectionState.Closed
            End If
            Return _connection.State
        End Function

        ''' <summary>
        ''' 接続できるか（接続中、または接続先のファイルがある）
        ''' </summary>
        Public Shared ReadOnly Property CanGetConnection As Boolean
            Get
                ' Nothing is opened here; an open connection counts as available regardless of the
                ' path now in UserInfo.
                If GetConnectionState() = ConnectionState.Open Then
                    Return True
                End If
                ' A file that exists is enough for True, so a later GetConnection can still fail
                ' if the file cannot be opened; an empty or missing path gives False.
                Return Not String.IsNullOrEmpty(UserInfo.SdfFilePath) AndAlso File.Exists(UserInfo.SdfFilePath)
            End Get
        End Property

        ''' <summary>
        ''' 接続を閉じる（ファイルのコピー・削除の前に呼ぶ）
        ''' </summary>
        Public Shared Sub CloseDB()
            ' The transaction reference is dropped first, so GetActiveTransaction returns Nothing
            ' from this point on.
            _transaction = Nothing
            ' Close then Dispose, and the field is cleared so the next GetConnection builds a
            ' fresh connection.
            If _connection IsNot Nothing Then
                _connection.Close()
                _connection.Dispose()
                _connection = Nothing
            End If
            ' Clearing the path means the next GetConnection can never match a stale value and
            ' reuse a closed connection.
            _connectedPath = Nothing
        End Sub

    End Class

End Namespace
