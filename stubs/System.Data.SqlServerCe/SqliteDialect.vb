' Part of the stand-in for SQL Server Compact (System.Data.SqlServerCe), shared with the SQL Server
' stand-in (stubs/TdsServer): rewrites SQL written for SQL Server Compact / SQL Server into SQLite's
' dialect, and opens an existing SQLite file the way both stand-ins use it.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace SqlServerCeStub

    Public Module SqliteDialect

        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase
        Private Const Types As String = "int|integer|bigint|smallint|tinyint|bit|nvarchar|nchar|varchar|char|ntext|text|image|varbinary|binary|money|smallmoney|float|real|decimal|numeric|datetime|smalldatetime|uniqueidentifier"

        ''' <summary>Rewrites T-SQL / SQL Server Compact SQL into SQLite SQL; string literals are kept as they are.</summary>
        Public Function Translate(ByVal sql As String) As String
            ' String literals are taken out first (as \x01n\x01), so no rewrite touches their text.
            Dim literals As New List(Of String)
            Dim text As String = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m)
                                                                          literals.Add(m.Value)
                                                                          Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                                                                      End Function)
            Dim statements As String() = text.Split(";"c)
            For i As Integer = 0 To statements.Length - 1
                statements(i) = TranslateStatement(statements(i))
            Next
            text = String.Join(";", statements)
            Return Regex.Replace(text, ChrW(1) & "(\d+)" & ChrW(1), Function(m) literals(CInt(m.Groups(1).Value)))
        End Function

        Private Function TranslateStatement(ByVal s As String) As String
            s = Regex.Replace(s, "(?<![\w@])N(?=" & ChrW(1) & ")", "")                      ' N'text'
            s = Regex.Replace(s, "\[(" & Types & ")\]", "$1", Opts)                           ' [nvarchar](50)
            s = Regex.Replace(s, "\(\s*max\s*\)", "", Opts)                                   ' nvarchar(max)
            s = Regex.Replace(s, "\[?dbo\]?\.", "", Opts)
            s = Regex.Replace(s, "\b(?:int|integer|bigint|smallint|tinyint)\s+((?:NOT\s+NULL\s+)?)IDENTITY\s*(?:\(\s*\d+\s*,\s*\d+\s*\))?((?:\s+NOT\s+NULL|\s+NULL)*)(?:\s+PRIMARY\s+KEY)?", _
                              "INTEGER $1PRIMARY KEY AUTOINCREMENT$2", Opts)
            If s.IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0 Then
                ' The identity column is the key already: a table-level key would be a second one.
                s = Regex.Replace(s, ",\s*(?:CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY\s*(?:NONCLUSTERED|CLUSTERED)?\s*\([^)]*\)", "", Opts)
            End If
            s = Regex.Replace(s, "\b(?:NONCLUSTERED|CLUSTERED)\b", "", Opts)
            s = Regex.Replace(s, "^(\s*)DELETE\s+(?!FROM\b)", "$1DELETE FROM ", Opts)      ' DELETE table
            s = Regex.Replace(s, "@@IDENTITY|\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", Opts)
            s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "datetime('now','localtime')", Opts)
            s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", Opts)
            s = Regex.Replace(s, "\bLEN\s*\(", "LENGTH(", Opts)
            Dim top As Match = Regex.Match(s, "\bSELECT(\s+DISTINCT)?\s+TOP\s*\(?\s*(\d+)(?:\s*\))?", Opts)
            If top.Success Then
                s = s.Remove(top.Index, top.Length).Insert(top.Index, "SELECT" & top.Groups(1).Value) & " LIMIT " & top.Groups(2).Value
            End If
            Return s
        End Function

        ''' <summary>Opens an existing SQLite file (a missing one is an error, not made anew).</summary>
        Public Function OpenFile(ByVal path As String) As SqliteConnection
            If Not File.Exists(path) Then
                Throw New FileNotFoundException("The database file cannot be found. Check the path to the database. [ Data Source = " & path & " ]", path)
            End If
            ' WAL with synchronous NORMAL: commits reach the file without a disk flush each, so
            ' row-by-row inserts stay fast and other connections keep reading meanwhile. (Open
            ' sets the journal mode itself, so it is named here, not switched afterwards.)
            Dim con As New SqliteConnection("Data Source=" & path & ";Journal Mode=WAL;Synchronous=Normal")
            con.Open()
            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = "PRAGMA busy_timeout=10000"
                cmd.ExecuteNonQuery()
            End Using
            Return con
        End Function

    End Module

End Namespace
