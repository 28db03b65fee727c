Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 新しいデータファイルのテンプレートとインデックスデータファイルを作成するクラス
    ''' </summary>
    ''' <remarks>
    ''' テーブル定義と初期データは Schema フォルダの SQL（埋め込みリソース）に一文ずつ書いてある。
    ''' テンプレート：Tables.sql と MasterData.sql、インデックス：Index.sql。
    ''' </remarks>
    Public NotInheritable Class SdfTemplate

        ''' <summary>テーブル定義</summary>
        Public Const TABLES_SQL As String = "Tables.sql"
        ''' <summary>新しいデータファイルが持つ行</summary>
        Public Const MASTER_DATA_SQL As String = "MasterData.sql"
        ''' <summary>インデックスのテーブル定義</summary>
        Public Const INDEX_SQL As String = "Index.sql"

        ''' <summary>
        ''' The logger is named after the declaring type, found through reflection, so its entries
        ''' carry "SdfTemplate".
        ''' </summary>
        Private Shared ReadOnly _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' テンプレートとインデックスのデータファイルが無ければ作成する
        ''' </summary>
        ''' <param name="templateFilePath">テンプレートのデータファイル（UserXml.TemplateFilePath）</param>
        ''' <param name="idxSdfFilePath">インデックスデータファイル（UserInfo.IdxSdfFilePath）</param>
        Public Shared Sub CreateIfMissing(ByVal templateFilePath As String, ByVal idxSdfFilePath As String)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Try
                ' An empty or Nothing path skips that file. An existing file is never touched, so
                ' a template that is already there keeps its contents even when the embedded SQL
                ' changes.
                If Not String.IsNullOrEmpty(templateFilePath) AndAlso Not File.Exists(templateFilePath) Then
                    ' The template gets the table definitions first and then the rows from
                    ' MasterData.sql. Both run in the one transaction that CreateSdf opens.
                    CreateSdf(templateFilePath, TABLES_SQL, MASTER_DATA_SQL)
                End If
                If Not String.IsNullOrEmpty(idxSdfFilePath) AndAlso Not File.Exists(idxSdfFilePath) Then
                    CreateSdf(idxSdfFilePath, INDEX_SQL)
                End If
            Finally
                ' The end entry is written in Finally, so it also appears when CreateSdf throws.
                ' The exception still reaches the caller.
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' データファイルを作成し、指定の SQL を順に実行する（失敗したら作りかけのファイルを消す）
        ''' </summary>
        ''' <param name="sdfFilePath">作成するデータファイル</param>
        ''' <param name="sqlFileNames">実行する SQL（Schema フォルダのファイル名）</param>
        Public Shared Sub CreateSdf(ByVal sdfFilePath As String, ByVal ParamArray sqlFileNames() As String)
            ' GetDirectoryName gives an empty string for a bare file name; in that case the file
            ' is created relative to the current directory. CreateDirectory also creates missing
            ' parent folders.
            Dim folder As String = Path.GetDirectoryName(sdfFilePath)
            If Not String.IsNullOrEmpty(folder) Then
                Directory.CreateDirectory(folder)
            End If

            Dim connStr As String = DBConnection.GetConnectionString(sdfFilePath)
            ' The empty database file is created outside the Try. If creating it fails, there is
            ' nothing to delete.
            Using engine As New SqlCeEngine(connStr)
                engine.CreateDatabase()
            End Using

            Try
                Using conn As New SqlCeConnection(connStr)
                    conn.Open()
                    ' Every statement from every SQL file runs in a single transaction. If any
                    ' statement throws, Commit is never reached and the file holds no partial
                    ' schema.
                    Dim tran As SqlCeTransaction = conn.BeginTransaction()
                    For Each sqlFileName As String In sqlFileNames
                        For Each sql As String In ReadStatements(sqlFileName)
                            Using cmd As New SqlCeCommand(sql, conn, tran)
                                cmd.ExecuteNonQuery()
                            End Using
                        Next
                    Next
                    ' The Using block closes the connection before the Catch runs, so the file is
                    ' no longer open when it is deleted.
                    tran.Commit()
                End Using
            Catch
                ' The half-built file is removed so that CreateIfMissing will try again on its
                ' next call. Throw rethrows the original exception unchanged.
                File.Delete(sdfFilePath)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Schema の SQL を読み、一行一文の文のリストにする（空行と -- の行は除く）
        ''' </summary>
        ''' <param name="sqlFileName">ファイル名</param>
        Public Shared Function ReadStatements(ByVal sqlFileName As String) As List(Of String)
            Dim asm As Assembly = GetType(SdfTemplate).Assembly
            ' A resource matches either exactly or by the suffix "." plus the file name. For
            ' example, "…Schema.Tables.sql" matches "Tables.sql". If several resources match, the
            ' first in manifest order is used.
            Dim resourceName As String = asm.GetManifestResourceNames().FirstOrDefault(
                Function(n) n = sqlFileName OrElse n.EndsWith("." & sqlFileName))
            If resourceName Is Nothing Then
                ' A missing resource is reported as FileNotFoundException carrying the requested
                ' file name, before anything is read.
                Throw New FileNotFoundException("Schema SQL not found.", sqlFileName)
            End If

            Dim statements As New List(Of String)
            Using reader As New StreamReader(asm.GetManifestResourceStream(resourceName), System.Text.Encoding.UTF8)
                Dim line As String = reader.ReadLine()
                Do While line IsNot Nothing
                    Dim sql As String = line.Trim()
                    ' Each statement must sit on one line. Lines that are blank after trimming, or
                    ' that start with "--", are skipped; a "--" later in a line stays in the
                    ' statement.
                    If sql.Length > 0 AndAlso Not sql.StartsWith("--") Then
                        ' The trailing semicolons are removed because each line is run as its own
                        ' command. For example, "INSERT INTO T VALUES (1);" becomes "INSERT INTO T
                        ' VALUES (1)".
                        statements.Add(sql.TrimEnd(";"c))
                    End If
                    line = reader.ReadLine()
                Loop
            End Using
            Return statements
        End Function

    End Class

End Namespace
