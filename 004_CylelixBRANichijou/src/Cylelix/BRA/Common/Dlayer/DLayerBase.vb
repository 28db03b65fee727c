Imports System.Data.Linq.Mapping
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' D層の共通基底クラス。
    ''' 1テーブル（エンティティ TEntity）に対する SELECT / INSERT / UPDATE / DELETE を、
    ''' 呼出し元のトランザクション上でパラメータ付き SQL として実行する。
    ''' トランザクションが Nothing の場合は共有コネクション（DBConnection）上で実行する。
    ''' 列はデータファイルの実際の列とエンティティのプロパティ（Column 属性の Name を含む）を
    ''' 名前で対応付ける。
    ''' </summary>
    Public MustInherit Class DLayerBase(Of TEntity As New)

#Region "フィールド"

        ''' <summary>画面ID</summary>
        Protected ReadOnly _gamenId As String
        ''' <summary>呼出し元のトランザクション（Nothing 可）</summary>
        Protected ReadOnly _tran As IDbTransaction
        ''' <summary>ロガー</summary>
        Protected ReadOnly _logger As BRALogger

        ''' <summary>データファイル上の列名（テーブル単位、インスタンス内でキャッシュ）</summary>
        Private _dbColumns As List(Of String)

        ''' <summary>読込み時のキー値（キー変更後の UPDATE で元の行を特定するため）</summary>
        Private Shared ReadOnly _originalKeys As New ConditionalWeakTable(Of Object, Dictionary(Of String, Object))

        ''' <summary>エンティティのメンバ（列名の大文字小文字を区別しない）</summary>
        Private Shared ReadOnly _members As Dictionary(Of String, PropertyInfo) = BuildMembers()

        ''' <summary>エンティティのテーブル名</summary>
        Private Shared ReadOnly _entityTableName As String = GetTableName()

        ''' <summary>エンティティのキー列（Column(IsPrimaryKey) 属性）</summary>
        Private Shared ReadOnly _entityKeys As String() = (From p In _members.Values
                                                            Let c = ColumnOf(p)
                                                            Where c IsNot Nothing AndAlso c.IsPrimaryKey
                                                            Select ColumnNameOf(p, c)).Distinct().ToArray()

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション</param>
        Protected Sub New(ByVal gamenId As String, ByVal tran As IDbTransaction)
            _gamenId = gamenId
            _tran = tran
            ' The logger takes the name of the concrete subclass, not DLayerBase, so log entries
            ' show which D layer ran.
            _logger = New BRALogger(Me.GetType().Name)
        End Sub

#End Region

#Region "テーブル・キー"

        ''' <summary>
        ''' 対象テーブル名。既定はエンティティの Table 属性（無ければクラス名）。
        ''' </summary>
        Protected Overridable ReadOnly Property TableName As String
            Get
                ' Table names come from GetTableName. For example, Table(Name:="dbo.T002_knjkmk")
                ' gives "T002_knjkmk", and a class with no Table attribute gives its own class
                ' name.
                Return _entityTableName
            End Get
        End Property

        ''' <summary>
        ''' UPDATE で行を特定するキー列。既定はエンティティの Column(IsPrimaryKey) 属性。
        ''' キーが無いテーブル（1行だけのテーブル）は全行が対象となる。
        ''' </summary>
        Protected Overridable ReadOnly Property KeyColumns As String()
            Get
                ' _entityKeys is computed from _members. The shared field initializers must
                ' therefore stay in their written order, with _members before _entityKeys.
                Return _entityKeys
            End Get
        End Property

        ''' <summary>
        ''' SELECT する列。既定は全列。付加情報（列ではない）を同じ名前の別名で結合する D 層が上書きする。
        ''' </summary>
        Protected Overridable ReadOnly Property SelectColumns As String
            Get
                Return "*"
            End Get
        End Property

#End Region

#Region "接続"

        ''' <summary>
        ''' コマンドを実行するコネクション。トランザクションがあればそのコネクション。
        ''' </summary>
        Protected Overridable Function GetConnection() As IDbConnection
            ' With a transaction, commands must run on the transaction's own connection. Otherwise
            ' the shared DBConnection connection is used. Neither is disposed here.
            If _tran IsNot Nothing Then
                Return _tran.Connection
            End If
            Return DBConnection.GetConnection()
        End Function

        ''' <summary>
        ''' パラメータ付きコマンドを作成する。パラメータ名は @p0, @p1 … の順。
        ''' </summary>
        Private Function CreateCommand(ByVal sql As String, ByVal values As Object()) As IDbCommand
            ' Parameters are positional: values(0) becomes @p0, values(1) becomes @p1, and so on.
            ' SQL text passed in must use those exact names.
            Dim cmd As IDbCommand = GetConnection().CreateCommand()
            cmd.CommandText = sql
            If _tran IsNot Nothing Then
                cmd.Transaction = _tran
            End If
            If values IsNot Nothing Then
                For i As Integer = 0 To values.Length - 1
                    Dim prm As IDbDataParameter = cmd.CreateParameter()
                    prm.ParameterName = "@p" & i
                    ' ToDbValue turns Nothing into DBNull and enum values into their underlying
                    ' numbers before they reach the provider.
                    prm.Value = ToDbValue(values(i))
                    cmd.Parameters.Add(prm)
                Next
            End If
            Return cmd
        End Function

#End Region

#Region "SQL 実行"

        ''' <summary>
        ''' 行を取得する。
        ''' </summary>
        ''' <param name="where">WHERE 句（Nothing で全行）。値は @p0 … で参照する</param>
        ''' <param name="orderBy">ORDER BY 句（Nothing で並べ替えなし）</param>
        ''' <param name="values">パラメータ値</param>
        Protected Function SelectList(ByVal where As String, ByVal orderBy As String, ByVal values As Object(),
                                      <CallerMemberName> Optional ByVal methodName As String = "") As List(Of TEntity)
            ' Only the values are parameters; where and orderBy are pasted into the text as
            ' written. For example, where "KMKCD = @p0" with values {"100"} gives "SELECT * FROM T
            ' WHERE KMKCD = @p0".
            Dim sql As String = "SELECT " & SelectColumns & " FROM " & TableName &
                If(String.IsNullOrEmpty(where), "", " WHERE " & where) &
                If(String.IsNullOrEmpty(orderBy), "", " ORDER BY " & orderBy)
            Return Run(methodName,
                       Function()
                           Dim result As New List(Of TEntity)
                           Using cmd As IDbCommand = CreateCommand(sql, values)
                               Using reader As IDataReader = cmd.ExecuteReader()
                                   While reader.Read()
                                       ' ReadEntity also records each row's key values, which
                                       ' UpdateEntity later uses to find the row.
                                       result.Add(ReadEntity(reader))
                                   End While
                               End Using
                           End Using
                           Return result
                       End Function)
        End Function

        ''' <summary>
        ''' 1行を取得する。該当が無ければ Nothing。
        ''' </summary>
        Protected Function SelectOne(ByVal where As String, ByVal values As Object(),
                                     <CallerMemberName> Optional ByVal methodName As String = "") As TEntity
            ' All matching rows are read and the first is kept; with no ORDER BY, which row comes
            ' first is up to the engine. If nothing matches, the result is Nothing.
            Return SelectList(where, Nothing, values, methodName).FirstOrDefault()
        End Function

        ''' <summary>
        ''' エンティティを1行追加する。
        ''' </summary>
        Protected Sub InsertEntity(ByVal entity As TEntity, <CallerMemberName> Optional ByVal methodName As String = "")
            Run(methodName,
                Function()
                    ' Generated keys are left out so the database assigns them. For example, with
                    ' a single Integer key ID equal to 0: "INSERT INTO T (NAME, AMT) VALUES (@p0,
                    ' @p1)".
                    Dim cols As List(Of String) = MappedColumns().Where(Function(c) Not IsGeneratedKey(entity, c)).ToList()
                    Dim sql As String = "INSERT INTO " & TableName & " (" & String.Join(", ", cols) & ") VALUES (" &
                        String.Join(", ", cols.Select(Function(c, i) "@p" & i)) & ")"
                    ' The values are taken in the same order as cols, so @p0 lines up with the
                    ' first column and so on.
                    Return Execute(sql, cols.Select(Function(c) GetValue(entity, c)).ToArray())
                End Function)
        End Sub

        ''' <summary>
        ''' エンティティの行を更新する。行はキー列（読込み時の値）で特定し、キー以外を含む全列を書き込む。
        ''' </summary>
        Protected Sub UpdateEntity(ByVal entity As TEntity, <CallerMemberName> Optional ByVal methodName As String = "")
            Run(methodName,
                Function()
                    ' SET writes every mapped column, keys included, so a changed key value is
                    ' saved.
                    Dim cols As List(Of String) = MappedColumns()
                    Dim keys As String() = KeyColumns
                    Dim original As Dictionary(Of String, Object) = Nothing
                    ' For an entity not read through ReadEntity, such as a newly constructed one,
                    ' original stays Nothing and the current key values are used.
                    _originalKeys.TryGetValue(entity, original)
                    ' SET values fill @p0 to @p(n-1), and Cond appends the WHERE values after
                    ' them. Example: cols {ID, NAME}, ID read as 5 and now 7: values {7, "x", 5},
                    ' giving "UPDATE T SET ID = @p0, NAME = @p1 WHERE ID = @p2".
                    Dim values As New List(Of Object)(cols.Select(Function(c) GetValue(entity, c)))
                    Dim conds As New List(Of String)
                    For Each key As String In keys
                        Dim v As Object = If(original IsNot Nothing AndAlso original.ContainsKey(key), original(key), GetValue(entity, key))
                        conds.Add(Cond(key, v, values))
                    Next
                    ' With no key columns there is no WHERE, so every row of the table is updated.
                    Dim sql As String = "UPDATE " & TableName & " SET " &
                        String.Join(", ", cols.Select(Function(c, i) c & " = @p" & i)) &
                        If(conds.Count = 0, "", " WHERE " & String.Join(" AND ", conds))
                    ' The affected row count is returned. Zero rows is not treated as an error.
                    Dim n As Integer = Execute(sql, values.ToArray())
                    ' 読み込んだ行だけキーを覚え直す（使い回される新しいエンティティは毎回そのキーで特定する）
                    If original IsNot Nothing Then
                        ' After the update the new key values are remembered, so a second update
                        ' on the same entity finds the row under its new key.
                        RememberKeys(entity)
                    End If
                    Return n
                End Function)
        End Sub

        ''' <summary>
        ''' 行を削除する。
        ''' </summary>
        ''' <param name="where">WHERE 句（Nothing で全行）</param>
        Protected Sub DeleteWhere(ByVal where As String, ByVal values As Object(),
                                  <CallerMemberName> Optional ByVal methodName As String = "")
            ' A Nothing or empty where deletes every row in the table.
            Run(methodName,
                Function() Execute("DELETE FROM " & TableName & If(String.IsNullOrEmpty(where), "", " WHERE " & where), values))
        End Sub

        ''' <summary>
        ''' 更新系 SQL を実行する（SET / WHERE の値は @p0 … で参照する）。
        ''' </summary>
        Protected Sub ExecuteSql(ByVal sql As String, ByVal values As Object(),
                                 <CallerMemberName> Optional ByVal methodName As String = "")
            ' The caller supplies the complete statement. The affected row count is discarded.
            Run(methodName, Function() Execute(sql, values))
        End Sub

        ''' <summary>
        ''' 単一値を返す SQL を実行する。
        ''' </summary>
        Protected Function ExecuteScalar(ByVal sql As String, ByVal values As Object(),
                                         <CallerMemberName> Optional ByVal methodName As String = "") As Object
            Return Run(methodName,
                       Function()
                           Using cmd As IDbCommand = CreateCommand(sql, values)
                               Dim v As Object = cmd.ExecuteScalar()
                               ' DBNull becomes Nothing. An empty result also gives Nothing,
                               ' because ADO.NET ExecuteScalar returns null when there is no row.
                               Return If(v Is DBNull.Value, Nothing, v)
                           End Using
                       End Function)
        End Function

        ''' <summary>
        ''' 列の一致条件（値が Nothing なら IS NULL）。値は values の末尾に追加する。
        ''' </summary>
        Protected Shared Function Cond(ByVal column As String, ByVal value As Object, ByVal values As List(Of Object)) As String
            ' SQL "column = NULL" never matches, so Nothing becomes IS NULL and uses up no
            ' parameter number.
            If value Is Nothing Then
                Return column & " IS NULL"
            End If
            values.Add(value)
            ' The parameter number is the value's position after it is appended. If values already
            ' held two items, the new one is named @p2.
            Return column & " = @p" & (values.Count - 1)
        End Function

        ''' <summary>
        ''' 列の一致条件（AND）と値。columns はカンマ区切りの列名、値 Nothing は IS NULL。
        ''' </summary>
        Protected Shared Function Eq(ByVal columns As String, ByVal ParamArray values() As Object) As Tuple(Of String, Object())
            Dim args As New List(Of Object)
            Dim conds As New List(Of String)
            ' Column names are split on commas and trimmed; values must have at least as many
            ' items as there are names. Example: Eq("NENDO, KMKCD", 2019, Nothing) gives ("NENDO =
            ' @p0 AND KMKCD IS NULL", {2019}).
            Dim names As String() = columns.Split(","c)
            For i As Integer = 0 To names.Length - 1
                conds.Add(Cond(names(i).Trim(), values(i), args))
            Next
            ' Numbering starts at @p0, so the pair fits directly into SelectList, SelectOne or
            ' DeleteWhere as their where and values.
            Return Tuple.Create(String.Join(" AND ", conds), args.ToArray())
        End Function

        ''' <summary>
        ''' ログ出力と例外変換を行って処理を実行する。
        ''' BRASystemException はそのまま、その他の例外は ZZM499E の BRASystemException として通知する。
        ''' </summary>
        Protected Function Run(Of T)(ByVal methodName As String, ByVal body As Func(Of T)) As T
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                Return body()
            Catch ex As BRASystemException
                ' A BRASystemException is rethrown untouched, so it is not logged or wrapped a
                ' second time.
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                ' Any other exception is logged and wrapped under code ZZM499E, with the original
                ' kept as the inner exception.
                Throw New BRASystemException("ZZM499E", ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        Private Function Execute(ByVal sql As String, ByVal values As Object()) As Integer
            Using cmd As IDbCommand = CreateCommand(sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

#End Region

#Region "対応付け"

        ''' <summary>
        ''' データファイルの列のうち、エンティティに対応するプロパティを持つ列。
        ''' </summary>
        Private Function MappedColumns() As List(Of String)
            ' The column list is loaded once per instance. "WHERE 1 = 0" returns the schema
            ' without any rows, and the query runs inside the transaction when there is one.
            If _dbColumns Is Nothing Then
                Using cmd As IDbCommand = CreateCommand("SELECT * FROM " & TableName & " WHERE 1 = 0", Nothing)
                    Using reader As IDataReader = cmd.ExecuteReader()
                        _dbColumns = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetName(i)).ToList()
                    End Using
                End Using
            End If
            ' A column is kept only when it exists in the table and as a readable property. The
            ' names come in table order with the database's casing, and matching ignores case.
            Return _dbColumns.Where(Function(c) _members.ContainsKey(c) AndAlso _members(c).CanRead).ToList()
        End Function

        ''' <summary>
        ''' 現在行をエンティティに読み込む。
        ''' </summary>
        Private Function ReadEntity(ByVal reader As IDataReader) As TEntity
            ' Creating the entity this way relies on the class's New constraint, which requires a
            ' public parameterless constructor.
            Dim entity As New TEntity
            For i As Integer = 0 To reader.FieldCount - 1
                Dim prop As PropertyInfo = Nothing
                ' Result columns with no matching writable property are skipped. Columns selected
                ' through SelectColumns fill plain properties of the same name.
                If _members.TryGetValue(reader.GetName(i), prop) AndAlso prop.CanWrite Then
                    prop.SetValue(entity, ToClrValue(reader.GetValue(i), prop.PropertyType), Nothing)
                End If
            Next
            RememberKeys(entity)
            Return entity
        End Function

        Private Sub RememberKeys(ByVal entity As TEntity)
            Dim keys As String() = KeyColumns
            ' Without key columns nothing is recorded. UpdateEntity then has no WHERE and updates
            ' all rows.
            If keys.Length = 0 Then
                Return
            End If
            ' Remove comes before Add because ConditionalWeakTable.Add throws when the entity is
            ' already present.
            _originalKeys.Remove(entity)
            ' Entries are held per entity reference and do not keep the entity alive. Key names
            ' are matched case-insensitively.
            _originalKeys.Add(entity, keys.ToDictionary(Function(k) k, Function(k) GetValue(entity, k), StringComparer.OrdinalIgnoreCase))
        End Sub

        ''' <summary>
        ''' データファイルが採番するキー列か（IsDbGenerated、または未設定（0）の整数の単独キー）。
        ''' </summary>
        Private Function IsGeneratedKey(ByVal entity As TEntity, ByVal column As String) As Boolean
            ' _members(column) always exists here, because callers pass only columns from
            ' MappedColumns.
            Dim c As ColumnAttribute = ColumnOf(_members(column))
            If c IsNot Nothing AndAlso c.IsDbGenerated Then
                Return True
            End If
            Dim keys As String() = KeyColumns
            ' An IsDbGenerated column is always omitted on insert. Otherwise, only a single key
            ' whose value is an Integer 0 counts as generated: ID = 0 is omitted and ID = 5 is
            ' inserted. A composite key, or a Long key of 0, is inserted as is.
            Return keys.Length = 1 AndAlso String.Equals(keys(0), column, StringComparison.OrdinalIgnoreCase) AndAlso
                TypeOf GetValue(entity, column) Is Integer AndAlso CInt(GetValue(entity, column)) = 0
        End Function

        Private Shared Function GetValue(ByVal entity As TEntity, ByVal column As String) As Object
            ' If the column is not an entity member, this throws KeyNotFoundException. This
            ' matters when KeyColumns is overridden with a column the entity lacks.
            Return _members(column).GetValue(entity, Nothing)
        End Function

        ''' <summary>
        ''' 読み込んだ値をプロパティの型に変換する。
        ''' </summary>
        Private Shared Function ToClrValue(ByVal value As Object, ByVal type As Type) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then
                Return Nothing
            End If
            ' A Nullable type converts to its underlying type. For example, Integer? becomes
            ' Integer.
            Dim target As Type = If(Nullable.GetUnderlyingType(type), type)
            If target.IsInstanceOfType(value) Then
                Return value
            End If
            If target.IsEnum Then
                ' An enum value is converted through its underlying type. For example, a stored
                ' Int16 3 becomes Int32 3 and then the enum member with value 3.
                Return [Enum].ToObject(target, Convert.ChangeType(value, [Enum].GetUnderlyingType(target), Globalization.CultureInfo.InvariantCulture))
            End If
            If target Is GetType(Boolean) AndAlso TypeOf value Is String Then
                Dim s As String = CStr(value)
                ' Only "1", or "true" in any case, gives True. "0", "yes" and every other string
                ' give False.
                Return s = "1" OrElse String.Equals(s, "true", StringComparison.OrdinalIgnoreCase)
            End If
            If TypeOf value Is IConvertible AndAlso GetType(IConvertible).IsAssignableFrom(target) Then
                ' Examples are Int32 to Decimal, or the string "12" to Integer. InvariantCulture
                ' makes "1.5" parse the same under any locale. A value that cannot be converted
                ' throws, and Run wraps that exception.
                Return Convert.ChangeType(value, target, Globalization.CultureInfo.InvariantCulture)
            End If
            ' Anything else is returned as it is. Whether it fits the property is left to
            ' SetValue.
            Return value
        End Function

        ''' <summary>
        ''' 書き込む値をパラメータ値に変換する（Nothing は DBNull、列挙型は基になる値）。
        ''' </summary>
        Private Shared Function ToDbValue(ByVal value As Object) As Object
            If value Is Nothing Then
                Return DBNull.Value
            End If
            If TypeOf value Is [Enum] Then
                ' An enum is written as its underlying number. For example, a member with value 2
                ' is stored as 2.
                Return Convert.ChangeType(value, [Enum].GetUnderlyingType(value.GetType()), Globalization.CultureInfo.InvariantCulture)
            End If
            Return value
        End Function

        ''' <summary>
        ''' 列名→プロパティ。Column 属性の Name があればその名前でも引けるようにする。
        ''' </summary>
        Private Shared Function BuildMembers() As Dictionary(Of String, PropertyInfo)
            Dim members As New Dictionary(Of String, PropertyInfo)(StringComparer.OrdinalIgnoreCase)
            ' Public instance properties are used; indexed properties are excluded.
            Dim props As PropertyInfo() = GetType(TEntity).GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.GetIndexParameters().Length = 0).ToArray()
            ' 列（Column 属性あり）を先に登録し、属性の無い別名・付加情報は空いている名前にだけ登録する
            For Each p As PropertyInfo In props
                Dim c As ColumnAttribute = ColumnOf(p)
                If c IsNot Nothing Then
                    ' Column-attributed properties are registered under their column names first.
                    ' A later property with the same name cannot replace them.
                    members(ColumnNameOf(p, c)) = p
                End If
            Next
            For Each p As PropertyInfo In props
                If Not members.ContainsKey(p.Name) Then
                    ' The remaining names are added only where free. For example, an untagged
                    ' property named like an existing column name is not registered.
                    members(p.Name) = p
                End If
            Next
            Return members
        End Function

        Private Shared Function ColumnOf(ByVal p As PropertyInfo) As ColumnAttribute
            ' Attributes inherited from a base property are included, and the first
            ' ColumnAttribute found is used.
            Return p.GetCustomAttributes(GetType(ColumnAttribute), True).OfType(Of ColumnAttribute)().FirstOrDefault()
        End Function

        Private Shared Function ColumnNameOf(ByVal p As PropertyInfo, ByVal c As ColumnAttribute) As String
            If c Is Nothing OrElse String.IsNullOrEmpty(c.Name) Then
                Return p.Name
            End If
            ' Brackets are trimmed from the column name, so "[NAME]" becomes "NAME" and matches
            ' the name returned by the reader.
            Return c.Name.Trim("["c, "]"c)
        End Function

        Private Shared Function GetTableName() As String
            Dim t As TableAttribute = GetType(TEntity).GetCustomAttributes(GetType(TableAttribute), True).OfType(Of TableAttribute)().FirstOrDefault()
            Dim name As String = If(t Is Nothing OrElse String.IsNullOrEmpty(t.Name), GetType(TEntity).Name, t.Name)
            ' Everything up to the last dot is dropped: "dbo.T002" becomes "T002". When there is
            ' no dot, LastIndexOf gives -1, the start index is 0, and the whole name is kept.
            Return name.Substring(name.LastIndexOf("."c) + 1)
        End Function

#End Region

    End Class

End Namespace
