' Helpers on a partial form class that change a SQL Server Compact database over an open
' connection supplied by the caller: finding and dropping a table's primary key, adding a primary
' key over given columns, adding, dropping or retyping a column, and deleting all rows. Each
' helper builds its statement by pasting the table and column names straight into the SQL text,
' then passes it to execSQL. execSQL runs the statement and turns any failure into
' BRASystemException "ZZM499E". changePk first reads the key's index name from
' INFORMATION_SCHEMA.INDEXES and then calls dropPk, so the lookup always comes before the drop. A
' separate nullable-decimal addition helper sits alongside.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Business
Imports Cylelix.BRA.Nichijou.Flayer.Dialog

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.CommonFLayout
Imports Cylelix.BRA.Common.CommonFLayout.CommonMethod
Imports Cylelix.BRA.Common.CommonUtil
Imports Cylelix.BRA.BRKSCommon.Business
Imports Cylelix.BRA.BRKSCommon.Business.BRKSCommonConst
Imports Cylelix.BRA.BRKSCommon.Flayer
Imports Cylelix.BRA.BRKSCommon.Common
Imports Cylelix.BRA.Common.Common.Enum
Imports Cylelix.BRA.Common.Common.CommonConst
Imports Cylelix.BRA.Common.Common.Tapa
Imports Cylelix.BRA.Nichijou.Business.NichijouCommon
Imports Cylelix.BRA.Nichijou.Business.NichijouCommonFLayer
Imports Cylelix.BRA.BRKSCommon.Business.KessanCommonFLayer

Imports Cylelix.BRA.Common.Common.modMain
Imports Cylelix.BRA.Common.CommonFLayout.modMain
Imports Cylelix.BRA.Common.Report
Imports System.Transactions
Imports System.Data.SqlClient

Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Report.ReportDefine
Imports Cylelix.BRA.Common.Report.ReportCommon
Namespace Flayer
Partial Public Class ConvSdfMainF


#Region "定数"
#Region "BRA定数群"
    ''' <summary>
    ''' BRA定数群
    ''' </summary>
    ''' <remarks></remarks>
    Private Class BRAConvConst
        ''' <summary>ユーザー名</summary>
        ''' <remarks></remarks>
        Public Const USER_NAME As String = "SYSTEM"
    End Class
#End Region
#End Region


#Region "Sproc設定"
    ''' <summary>
    ''' 主キーを削除します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub changePk(ByVal tableName As String, ByVal conn As SqlServerCe.SqlCeConnection)
        ' Finds the name of the table's primary-key index and drops it through dropPk. Any
        ' exception, including one thrown from dropPk, is replaced by BRASystemException
        ' "ZZM499E", and the reader and command are closed in Finally.
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        Dim dr As SqlServerCe.SqlCeDataReader = Nothing
        Dim indexName As String

        Try

            Dim strSql As String = " SELECT INDEX_NAME " &
                                    "FROM INFORMATION_SCHEMA.INDEXES " &
                                    "WHERE TABLE_NAME = @tableName " &
                                    "AND PRIMARY_KEY = 1"

            cmd = New SqlServerCe.SqlCeCommand(strSql, conn)
            ' A Nothing table name is sent as an empty string, so the query matches no row instead
            ' of failing on a null parameter value.
            cmd.Parameters.AddWithValue("@tableName", If(tableName, String.Empty))
            dr = cmd.ExecuteReader()

            indexName = Nothing
            ' If the query returns more than one row, the name from the last row read is the one
            ' kept.
            While dr.Read
                indexName = CStr(dr("INDEX_NAME"))
            End While

            dropPk(tableName, indexName, conn)

        Catch ex As Exception
            ' Only the message code is passed on; the original exception is not attached.
            Throw New BRASystemException("ZZM499E", Nothing)
        Finally
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' 主キーを削除します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="indexName">インデックス名</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub dropPk(ByVal tableName As String, ByVal indexName As String, ByVal conn As SqlServerCe.SqlCeConnection)
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        ' For example, table T and index PK_T give "ALTER TABLE T DROP PK_T", so indexName must be
        ' the exact name that changePk read.
        Dim sql As String = "ALTER TABLE " & tableName & " DROP " & indexName

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' 主キーを設定します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub setPk(ByVal tableName As String, ByVal conn As SqlServerCe.SqlCeConnection, ByVal ParamArray values As String())
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        ' The values are column names joined by commas. For example, setPk("T", conn, "A", "B")
        ' builds "ALTER TABLE T ADD PRIMARY KEY ( A,B)".
        Dim sql As String = "ALTER TABLE " & tableName & " ADD PRIMARY KEY ( "

        For i As Integer = 0 To values.Length - 1
            ' The comma goes before every name except the first, so the list has no leading or
            ' trailing comma.
            If 0 < i Then
                sql &= ","
            End If
            sql &= values(i)
        Next

        sql &= ")"

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' カラムを追加します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="column">カラム名</param>
    ''' <param name="columnType">カラムタイプ</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub addColumn(ByVal tableName As String, ByVal column As String, ByVal columnType As String, ByVal conn As SqlServerCe.SqlCeConnection)
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        Dim sql As String
        ' columnType is appended as written. For example, ("T", "C", "nvarchar(10)") gives "ALTER
        ' TABLE T ADD COLUMN C nvarchar(10)".
        sql = "ALTER TABLE " & tableName & " ADD COLUMN " & column & " " & columnType

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' レコードを削除します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub ClearRecords(ByVal tableName As String, ByVal conn As SqlServerCe.SqlCeConnection)
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        ' Removes every row and leaves the table definition in place.
        Dim sql As String = "DELETE FROM " & tableName & ";"

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' カラムを削除します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="column">カラム名</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub dropColumn(ByVal tableName As String, ByVal column As String, ByVal conn As SqlServerCe.SqlCeConnection)
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        Dim sql As String
        sql = "ALTER TABLE " & tableName & " DROP COLUMN " & column & " "

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' カラムタイプを変更します
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="column">カラム名</param>
    ''' <param name="alterType">変更タイプ</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub setAlterColumn(ByVal tableName As String, ByVal column As String, ByVal alterType As String, ByVal conn As SqlServerCe.SqlCeConnection)
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing
        Dim sql As String
        ' alterType is the whole remainder of the ALTER COLUMN clause and is appended without any
        ' checking.
        sql = "ALTER TABLE " & tableName & " ALTER COLUMN " & column & " " & alterType

        execSQL(sql, conn)
    End Sub
    ''' <summary>
    ''' SQLを実行します
    ''' </summary>
    ''' <param name="query">クエリー</param>
    ''' <param name="conn">コネクション</param>
    ''' <remarks></remarks>
    Private Sub execSQL(ByVal query As String, ByVal conn As SqlServerCe.SqlCeConnection)
        ' Shared executor for every schema helper in this class. The command runs on the given
        ' connection, which must already be open, and it is disposed whether or not the statement
        ' succeeds.
        Dim cmd As SqlServerCe.SqlCeCommand = Nothing

        Try
            cmd = New SqlServerCe.SqlCeCommand(query, conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Callers see only code "ZZM499E", so SQL errors from every helper look the same to
            ' them.
            Throw New BRASystemException("ZZM499E", Nothing)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try
    End Sub

#End Region

#Region "Proc"

    ''' <summary>
    ''' X or Y が入力されていない場合は入力されている値.
    ''' X,Y 共に入力されていない場合は Nothing を返します。
    ''' </summary>
    ''' <param name="x">値1</param>
    ''' <param name="y">値2</param>
    ''' <returns>x + y</returns>
    ''' <remarks></remarks>
    Private Function AddDec(ByVal x As Nullable(Of Decimal), _
                            ByVal y As Nullable(Of Decimal)) As Nullable(Of Decimal)

        ' IsNothing boxes the Nullable, and a Nullable with no value boxes to Nothing. So if x has
        ' no value, y is returned as it is. Examples: x=Nothing, y=5 gives 5; x=2, y=Nothing gives
        ' 2; both Nothing gives Nothing.
        If IsNothing(x) Then
            Return y
        ElseIf IsNothing(y) Then
            Return x
        End If

        ' By this point both values are present, so the sum is returned. For example, 2 and 3 give
        ' 5.
        If x.HasValue And y.HasValue Then
            ' Decimal addition throws OverflowException if the sum goes beyond the Decimal range.
            Return x.Value + y.Value
        Else
            Return Nothing
        End If
    End Function

#End Region


End Class
End Namespace
