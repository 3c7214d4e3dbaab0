' Stand-in for Microsoft SQL Server Compact (System.Data.SqlServerCe), whose engine is Windows-only:
' the members iCart2013 calls, handing the work on to SQLite through Mono.Data.Sqlite. An .sdf file
' here is a SQLite file; SQL written for SQL Server Compact is rewritten by SqliteDialect.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports SqlServerCeStub

Namespace System.Data.SqlServerCe

    <Flags()> Public Enum ResultSetOptions
        None = 0
        Updatable = 1
        Scrollable = 2
        Sensitive = 4
        Insensitive = 8
    End Enum

    Public Enum DbInsertOptions
        KeepCurrentPosition = 0
        PositionOnInsertedRow = 1
    End Enum

    <Flags()> Public Enum DbRangeOptions
        [Default] = 0
        InclusiveStart = 0
        InclusiveEnd = 0
        ExclusiveStart = 1
        ExclusiveEnd = 2
        ExcludeNulls = 4
        Prefix = 8
        Match = 16
    End Enum

    Public Class SqlCeEngine
        Implements IDisposable

        Private ReadOnly connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public Sub CreateDatabase()
            Dim path As String = SqlCeConnection.PathOf(connectionString)
            ' An existing file is reported as an IOException in this stub, whereas SQL Server
            ' Compact reports it as a SqlCeException.
            If Global.System.IO.File.Exists(path) Then Throw New Global.System.IO.IOException("The database file already exists. [ " & path & " ]")
            Using con As New SqliteConnection("Data Source=" & path)
                con.Open()
            End Using
        End Sub

        ''' <summary>Holds nothing open between calls, so there is nothing to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class SqlCeConnection
        Inherits DbConnection

        Private connString As String = ""
        Friend Db As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            connString = connectionString
        End Sub

        ''' <summary>The file a connection string names: "Data Source[ ]=", a file: prefix, backslashes.</summary>
        Friend Shared Function PathOf(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim path As String = part.Substring(eq + 1).Trim()
                    If path.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then path = Uri.UnescapeDataString(path.Substring(5))
                    path = path.Replace("\"c, "/"c)
                    Do While path.StartsWith("//")
                        path = path.Substring(1)
                    Loop
                    Return path
                End If
            Next
            Return ""
        End Function

        Public Overrides Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(ByVal value As String)
                connString = value
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return PathOf(connString)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This stub returns a fixed version string, whereas SQL Server Compact reports the
                ' version of the engine that opened the file.
                Return "3.5.0.0"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Db = SqliteDialect.OpenFile(DataSource)
        End Sub

        Public Overrides Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' This stub refuses transactions, whereas in SQL Server Compact BeginTransaction returns a
        ''' working SqlCeTransaction.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Public Shadows Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class SqlCeCommand
        Inherits DbCommand

        Private conn As SqlCeConnection
        Private ReadOnly params As New SqlCeParameterCollection
        Private range As Object()
        Private text As String = ""
        Private type As CommandType = CommandType.Text

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            text = commandText
            conn = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return type
            End Get
            Set(ByVal value As CommandType)
                type = value
            End Set
        End Property

        ''' <summary>With TableDirect: the index whose columns order the rows (and SetRange seeks on).</summary>
        Public Property IndexName As String

        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return conn
            End Get
            Set(ByVal value As SqlCeConnection)
                conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As DbConnection)
                conn = DirectCast(value, SqlCeConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here, and the text is translated and compiled again on each
        ''' execution, whereas SQL Server Compact prepares the command once on the data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function

        ''' <summary>Only DbRangeOptions.Match is taken: rows whose index columns equal startData.</summary>
        Public Sub SetRange(ByVal dbRangeOptions As DbRangeOptions, ByVal startData As Object(), ByVal endData As Object())
            ' This stub accepts only Match and ignores endData, whereas SQL Server Compact also
            ' takes start and end bounds, prefixes and null exclusion.
            If dbRangeOptions <> DbRangeOptions.Match Then Throw New NotSupportedException("Only DbRangeOptions.Match is supported.")
            range = startData
        End Sub

        Private Function Build() As SqliteCommand
            If conn Is Nothing OrElse conn.Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim c As SqliteCommand = conn.Db.CreateCommand()
            c.CommandText = SqliteDialect.Translate(text)
            For Each p As SqlCeParameter In params
                Dim name As String = If(p.ParameterName.StartsWith("@"), p.ParameterName, "@" & p.ParameterName)
                c.Parameters.Add(New SqliteParameter(name, SqlCeParameter.Plain(p.Value)))
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using c As SqliteCommand = Build()
                Return c.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            ' CloseConnection is stripped from the behavior, so closing the reader leaves the
            ' connection open, whereas SQL Server Compact closes the connection with the reader.
            Return Build().ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
        End Function

        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Return ExecuteResultSet(options, New SqlCeResultSet())
        End Function

        ''' <summary>Runs the query (or with TableDirect reads the table, in IndexName's order) into resultSet.</summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions, ByVal resultSet As SqlCeResultSet) As SqlCeResultSet
            Using c As SqliteCommand = Build()
                If type <> CommandType.TableDirect Then
                    ' A plain query of one table opened Updatable writes back to that table, as a table's does.
                    Dim one As Match = Regex.Match(c.CommandText, "^\s*SELECT\s+((?:(?!\bDISTINCT\b|\bFROM\b)[^(])+?)\s+FROM\s+\[?(\w+)\]?((?!\b(?:JOIN|GROUP|UNION)\b).)*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    If one.Success AndAlso (options And ResultSetOptions.Updatable) <> 0 Then
                        c.CommandText = "SELECT rowid AS [rowid$], " & c.CommandText.Substring(one.Groups(1).Index)
                        resultSet.Load(c, conn, one.Groups(2).Value, options, True)
                    Else
                        resultSet.Load(c, Nothing, Nothing, options)
                    End If
                    Return resultSet
                End If
                Dim order As New List(Of String)
                If Not String.IsNullOrEmpty(IndexName) Then
                    c.CommandText = "PRAGMA index_info([" & IndexName & "])"
                    Using r As SqliteDataReader = c.ExecuteReader()
                        Do While r.Read()
                            order.Add("[" & r.GetString(2) & "]")
                        Loop
                    End Using
                    If order.Count = 0 Then Throw New InvalidOperationException("The specified index does not exist. [ " & IndexName & " ]")
                End If
                Dim sql As String = "SELECT rowid AS [rowid$], * FROM [" & text & "]"
                If range IsNot Nothing Then
                    Dim conds As New List(Of String)
                    For i As Integer = 0 To Math.Min(range.Length, order.Count) - 1
                        conds.Add(order(i) & " = @range" & i)
                        c.Parameters.Add(New SqliteParameter("@range" & i, SqlCeParameter.Plain(range(i))))
                    Next
                    If conds.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", conds)
                End If
                If order.Count > 0 Then sql &= " ORDER BY " & String.Join(", ", order)
                c.CommandText = sql
                resultSet.Load(c, conn, text, options)
                Return resultSet
            End Using
        End Function
    End Class

    Public NotInheritable Class SqlCeParameter
        Inherits DbParameter

        Private name As String = ""
        Private column As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            name = parameterName
            SqlDbType = dbType
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            name = parameterName
            SqlDbType = dbType
            Me.Size = size
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.Precision = precision
            Me.Scale = scale
            column = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        ''' <summary>A value as SQLite takes it: SqlTypes unwrapped, Nothing as DBNull.</summary>
        Friend Shared Function Plain(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            Dim n As INullable = TryCast(value, INullable)
            If n IsNot Nothing Then
                If n.IsNull Then Return DBNull.Value
                Return value.GetType().GetProperty("Value").GetValue(value, Nothing)
            End If
            Return value
        End Function

        ''' <summary>
        ''' This stub keeps SqlDbType and DbType apart, whereas in SQL Server Compact setting one
        ''' also updates the other.
        ''' </summary>
        Public Property SqlDbType As SqlDbType
        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Property ParameterName As String
            Get
                Return name
            End Get
            Set(ByVal value As String)
                name = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return column
            End Get
            Set(ByVal value As String)
                column = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' ResetDbType does nothing here, whereas SQL Server Compact resets the parameter's type to
        ''' its original setting.
        ''' </summary>
        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    Public NotInheritable Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly list As New ArrayList

        Public Overloads Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
            list.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal type As SqlDbType) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, type))
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            Return list.Add(DirectCast(value, SqlCeParameter))
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return list.SyncRoot
            End Get
        End Property

        Public Overrides Sub Clear()
            list.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return list.Contains(value)
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            list.CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return list.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return DirectCast(list(index), DbParameter)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return DirectCast(list(IndexOf(parameterName)), DbParameter)
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return list.IndexOf(value)
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            For i As Integer = 0 To list.Count - 1
                If String.Equals(DirectCast(list(i), SqlCeParameter).ParameterName, parameterName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            list.Insert(index, DirectCast(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            list.Remove(value)
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            list.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            list.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            list(index) = DirectCast(value, SqlCeParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            list(IndexOf(parameterName)) = DirectCast(value, SqlCeParameter)
        End Sub
    End Class

    Public NotInheritable Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            SelectCommand = New SqlCeCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return DirectCast(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As SqlCeCommand
            Get
                Return DirectCast(MyBase.InsertCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As SqlCeCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As SqlCeCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    ''' <summary>The bindable view of a result set's rows (a grid or BindingSource DataSource).</summary>
    Public NotInheritable Class ResultSetView
        Inherits DataView

        Friend Sub New(ByVal table As DataTable, ByVal updatable As Boolean)
            MyBase.New(table)
            AllowNew = updatable
            AllowEdit = updatable
            AllowDelete = updatable
        End Sub
    End Class

    Public Class SqlCeUpdatableRecord
        Friend ReadOnly Values As Object()
        Private ReadOnly columns As DataColumnCollection

        Friend Sub New(ByVal columns As DataColumnCollection)
            Me.columns = columns
            ReDim Values(columns.Count - 1)
        End Sub

        Default Public Property Item(ByVal name As String) As Object
            Get
                Return Values(SqlCeResultSet.OrdinalIn(columns, name))
            End Get
            Set(ByVal value As Object)
                Values(SqlCeResultSet.OrdinalIn(columns, name)) = value
            End Set
        End Property

        Public Sub SetInt32(ByVal ordinal As Integer, ByVal value As Integer)
            Values(ordinal) = value
        End Sub

        Public Sub SetString(ByVal ordinal As Integer, ByVal value As String)
            Values(ordinal) = value
        End Sub

        Public Sub SetSqlMoney(ByVal ordinal As Integer, ByVal value As SqlMoney)
            Values(ordinal) = SqlCeParameter.Plain(value)
        End Sub

        Public Sub SetSqlBinary(ByVal ordinal As Integer, ByVal value As SqlBinary)
            Values(ordinal) = SqlCeParameter.Plain(value)
        End Sub
    End Class

    ''' <summary>
    ''' The rows of a query or table, held in a DataTable. Opened Updatable by TableDirect (or on a plain
    ''' query of one table), inserts,
    ''' Set* calls, deletes and edits made through ResultSetView are written to the table at once.
    ''' </summary>
    Public Class SqlCeResultSet
        Implements IListSource, IDisposable

        Private ReadOnly table As New DataTable
        Private view As ResultSetView
        Private ReadOnly rowids As New Dictionary(Of DataRow, Long)
        Private ReadOnly baseNames As New List(Of String)   ' the table's column behind each column
        Private conn As SqlCeConnection
        Private tableName As String
        Private updatable As Boolean
        Private identity As Integer = -1
        Private pos As Integer = -1
        Private busy As Boolean
        Private insertCmd, updateCmd, deleteCmd, rowidCmd As SqliteCommand

        Friend Sub Load(ByVal c As SqliteCommand, ByVal connection As SqlCeConnection, ByVal tableName As String, ByVal options As ResultSetOptions, Optional ByVal query As Boolean = False)
            conn = connection
            Me.tableName = tableName
            ' Only Updatable is read from the options, so Scrollable, Sensitive and Insensitive
            ' change nothing. All rows are read into memory at once, and later changes in the
            ' database are not seen, whereas a Sensitive result set in SQL Server Compact sees
            ' them.
            updatable = tableName IsNot Nothing AndAlso (options And ResultSetOptions.Updatable) <> 0
            Dim first As Integer = If(tableName Is Nothing, 0, 1)   ' a table's column 0 is its rowid
            Using r As SqliteDataReader = c.ExecuteReader()
                Dim schema As DataTable = r.GetSchemaTable()
                For i As Integer = first To r.FieldCount - 1
                    baseNames.Add(Convert.ToString(schema.Rows(i)("BaseColumnName")))
                    Dim name As String = r.GetName(i)
                    Do While table.Columns.Contains(name)
                        name &= "1"
                    Loop
                    table.Columns.Add(name, If(r.GetFieldType(i), GetType(Object)))
                Next
                Do While r.Read()
                    Dim values(r.FieldCount - 1 - first) As Object
                    For i As Integer = first To r.FieldCount - 1
                        values(i - first) = r.GetValue(i)
                    Next
                    Dim row As DataRow = table.Rows.Add(values)
                    If first = 1 Then rowids(row) = r.GetInt64(0)
                Loop
            End Using
            table.AcceptChanges()
            If updatable Then
                ' The INTEGER PRIMARY KEY AUTOINCREMENT column (an IDENTITY) is made by the database.
                c.Parameters.Clear()
                c.CommandText = "PRAGMA table_info([" & tableName & "])"
                Dim keys As Integer = 0
                Using r As SqliteDataReader = c.ExecuteReader()
                    Do While r.Read()
                        If Convert.ToInt32(r.GetValue(5)) > 0 Then
                            keys += 1
                            If String.Equals(r.GetString(2), "INTEGER", StringComparison.OrdinalIgnoreCase) Then identity = baseNames.IndexOf(r.GetString(1))
                        End If
                    Loop
                End Using
                If keys <> 1 Then identity = -1
                AddHandler table.RowChanged, AddressOf ViewRowChanged
                AddHandler table.RowDeleted, AddressOf ViewRowDeleted
            End If
            view = New ResultSetView(table, updatable)
            If query Then view.AllowNew = False   ' a query's rows are edited and deleted, not added
        End Sub

        Public ReadOnly Property ResultSetView As ResultSetView
            Get
                Return view
            End Get
        End Property

        Private ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Private Function GetList() As IList Implements IListSource.GetList
            Return view
        End Function

        Public Function Read() As Boolean
            pos += 1
            Return pos < view.Count
        End Function

        Public Function ReadAbsolute(ByVal position As Integer) As Boolean
            pos = position
            Return pos >= 0 AndAlso pos < view.Count
        End Function

        Private Function Current() As DataRow
            If pos < 0 OrElse pos >= view.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return view(pos).Row
        End Function

        Friend Shared Function OrdinalIn(ByVal columns As DataColumnCollection, ByVal name As String) As Integer
            Dim i As Integer = columns.IndexOf(name)
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Function GetOrdinal(ByVal name As String) As Integer
            Return OrdinalIn(table.Columns, name)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Current()(GetOrdinal(name))
            End Get
        End Property

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return Current().IsNull(ordinal)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return DirectCast(Current()(ordinal), String)
        End Function

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(Current()(ordinal))
        End Function

        Public Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(Current()(ordinal))
        End Function

        Public Sub SetValue(ByVal ordinal As Integer, ByVal value As Object)
            Dim row As DataRow = Current()
            CheckUpdatable()
            Dim values As Object() = row.ItemArray
            values(ordinal) = SqlCeParameter.Plain(value)
            WriteUpdate(rowids(row), values)
            busy = True
            Try
                row(ordinal) = values(ordinal)
            Finally
                busy = False
            End Try
        End Sub

        Public Sub SetString(ByVal ordinal As Integer, ByVal value As String)
            SetValue(ordinal, value)
        End Sub

        Public Sub SetInt32(ByVal ordinal As Integer, ByVal value As Integer)
            SetValue(ordinal, value)
        End Sub

        Public Sub SetDecimal(ByVal ordinal As Integer, ByVal value As Decimal)
            SetValue(ordinal, value)
        End Sub

        Public Function CreateRecord() As SqlCeUpdatableRecord
            Return New SqlCeUpdatableRecord(table.Columns)
        End Function

        Public Sub Insert(ByVal record As SqlCeUpdatableRecord)
            Insert(record, DbInsertOptions.KeepCurrentPosition)
        End Sub

        Public Sub Insert(ByVal record As SqlCeUpdatableRecord, ByVal options As DbInsertOptions)
            CheckUpdatable()
            Dim values As Object() = DirectCast(record.Values.Clone(), Object())
            Dim rowid As Long = WriteInsert(values)
            busy = True
            Try
                rowids(table.Rows.Add(values)) = rowid
            Finally
                busy = False
            End Try
            If options = DbInsertOptions.PositionOnInsertedRow Then pos = view.Count - 1
        End Sub

        Public Sub Delete()
            Dim row As DataRow = Current()
            CheckUpdatable()
            WriteDelete(rowids(row))
            busy = True
            Try
                rowids.Remove(row)
                row.Delete()
                row.AcceptChanges()
            Finally
                busy = False
            End Try
        End Sub

        Private Sub CheckUpdatable()
            If Not updatable Then Throw New InvalidOperationException("The result set is not updatable.")
        End Sub

        ' Edits made through ResultSetView (a bound grid) go to the table the same way.
        Private Sub ViewRowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If busy Then Return
            If e.Action = DataRowAction.Add Then
                Dim values As Object() = e.Row.ItemArray
                rowids(e.Row) = WriteInsert(values)
                If identity >= 0 Then
                    busy = True
                    Try
                        e.Row(identity) = values(identity)
                    Finally
                        busy = False
                    End Try
                End If
            ElseIf e.Action = DataRowAction.Change Then
                WriteUpdate(rowids(e.Row), e.Row.ItemArray)
            End If
        End Sub

        Private Sub ViewRowDeleted(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If busy OrElse e.Action <> DataRowAction.Delete Then Return
            WriteDelete(rowids(e.Row))
            rowids.Remove(e.Row)
        End Sub

        ''' <summary>A command on the open connection, made once: column i is bound to @c{i}.</summary>
        Private Function Prepared(ByRef cmd As SqliteCommand, ByVal sql As String) As SqliteCommand
            If conn.Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            If cmd Is Nothing OrElse cmd.Connection IsNot conn.Db Then
                cmd = conn.Db.CreateCommand()
                cmd.CommandText = sql
                For i As Integer = 0 To table.Columns.Count - 1
                    cmd.Parameters.Add(New SqliteParameter("@c" & i))
                Next
                cmd.Parameters.Add(New SqliteParameter("@rowid"))
            End If
            Return cmd
        End Function

        Private Sub Bind(ByVal cmd As SqliteCommand, ByVal values As Object(), ByVal rowid As Long)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters(i).Value = SqlCeParameter.Plain(values(i))
            Next
            cmd.Parameters(cmd.Parameters.Count - 1).Value = rowid
        End Sub

        Private Function ColumnList(ByVal format As String) As String
            Dim parts As New List(Of String)
            For i As Integer = 0 To table.Columns.Count - 1
                If i <> identity AndAlso baseNames(i) <> "" Then parts.Add(String.Format(format, baseNames(i), i))
            Next
            Return String.Join(", ", parts)
        End Function

        ''' <summary>Inserts the row; fills in its identity value; gives its rowid.</summary>
        Private Function WriteInsert(ByVal values As Object()) As Long
            Dim cmd As SqliteCommand = Prepared(insertCmd, "INSERT INTO [" & tableName & "] (" & ColumnList("[{0}]") & ") VALUES (" & ColumnList("@c{1}") & ")")
            Bind(cmd, values, 0)
            cmd.ExecuteNonQuery()
            If rowidCmd Is Nothing OrElse rowidCmd.Connection IsNot conn.Db Then
                rowidCmd = conn.Db.CreateCommand()
                rowidCmd.CommandText = "SELECT last_insert_rowid()"
            End If
            Dim rowid As Long = CLng(rowidCmd.ExecuteScalar())
            If identity >= 0 Then values(identity) = rowid
            Return rowid
        End Function

        Private Sub WriteUpdate(ByVal rowid As Long, ByVal values As Object())
            Dim cmd As SqliteCommand = Prepared(updateCmd, "UPDATE [" & tableName & "] SET " & ColumnList("[{0}] = @c{1}") & " WHERE rowid = @rowid")
            Bind(cmd, values, rowid)
            cmd.ExecuteNonQuery()
        End Sub

        Private Sub WriteDelete(ByVal rowid As Long)
            Dim cmd As SqliteCommand = Prepared(deleteCmd, "DELETE FROM [" & tableName & "] WHERE rowid = @rowid")
            Bind(cmd, New Object() {}, rowid)
            cmd.ExecuteNonQuery()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For Each cmd As SqliteCommand In New SqliteCommand() {insertCmd, updateCmd, deleteCmd, rowidCmd}
                    If cmd IsNot Nothing Then cmd.Dispose()
                Next
                table.Dispose()
            End If
        End Sub
    End Class

End Namespace
