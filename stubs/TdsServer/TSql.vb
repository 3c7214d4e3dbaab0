' Part of the SQL Server stand-in (TdsServer.vb): the T-SQL the program sends, taken apart into its
' statements and rewritten for SQLite. What SQL Server Compact shares with it (N'' literals, IDENTITY,
' types, scope_identity(), TOP, getdate()...) is SqlServerCeStub.SqliteDialect's; here is only what
' SQL Server alone has.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports SqlServerCeStub

Module TSql
    Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly Word As New Regex("\G\w+")

    ''' <summary>The batch's statements in SQLite's dialect, one SQLite statement each.</summary>
    Public Function Translate(ByVal sql As String, ByVal folder As String) As List(Of String)
        Dim list As New List(Of String)
        For Each s As String In Split(sql)
            If Regex.IsMatch(s, "^\s*(EXEC(UTE)?\s+)?(\w+\.)*sp_databases\s*$", Opts) Then s = Databases(folder)
            s = SqliteDialect.Translate(s)
            ' '%' + @Find + '%': a + beside a string literal joins strings.
            s = Regex.Replace(s, "'(?:[^']|'')*'(\s*\+)?|\+(?=\s*')", Function(m) If(m.Value.EndsWith("+"), m.Value.TrimEnd("+"c) & "||", m.Value))
            ' [db]..SysObjects: the database's tables, user tables (XType U) all
            s = Regex.Replace(s, "(?:(?:\[[^\]]*\]|\w+)\.\.?)?\bSysObjects\b", _
                              "(SELECT name AS Name, 'U' AS XType FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%') SysObjects", Opts)
            If s.Trim() <> "" Then list.Add(s)
        Next
        Return list
    End Function

    ''' <summary>Cuts a batch at ";" and where a new statement starts without one (... VALUES (...) select scope_identity()).</summary>
    Private Function Split(ByVal sql As String) As List(Of String)
        Dim list As New List(Of String)
        Dim depth As Integer = 0, start As Integer = 0, i As Integer = 0
        Do While i < sql.Length
            Dim c As Char = sql(i)
            If c = "'"c OrElse c = """"c OrElse c = "["c Then
                i = sql.IndexOf(If(c = "["c, "]"c, c), i + 1)
                If i < 0 Then Exit Do
            ElseIf c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                depth -= 1
            ElseIf depth = 0 AndAlso c = ";"c Then
                list.Add(sql.Substring(start, i - start))
                start = i + 1
            ElseIf depth = 0 AndAlso Char.IsLetter(c) AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse "_@#$.".IndexOf(sql(i - 1)) >= 0)) Then
                Dim w As String = Word.Match(sql, i).Value.ToUpperInvariant()
                If w = "INSERT" OrElse w = "UPDATE" OrElse w = "DELETE" OrElse w = "SELECT" Then
                    Dim current As String = sql.Substring(start, i - start)
                    If current.Trim() <> "" AndAlso (w <> "SELECT" OrElse Regex.IsMatch(current, "^\s*(INSERT\b.*\bVALUES\b|UPDATE\b|DELETE\b)", Opts)) Then
                        list.Add(current)
                        start = i
                    End If
                End If
                i += w.Length - 1
            End If
            i += 1
        Loop
        list.Add(sql.Substring(start))
        Return list
    End Function

    ''' <summary>sp_Databases: each database file of the data folder with its size in KB.</summary>
    Private Function Databases(ByVal folder As String) As String
        Return String.Join(" UNION ALL ", Directory.GetFiles(folder, "*.db").Select(Function(f) _
            "SELECT '" & Path.GetFileNameWithoutExtension(f).Replace("'", "''") & "' AS DATABASE_NAME, " & New FileInfo(f).Length \ 1024 & " AS DATABASE_SIZE, NULL AS REMARKS"))
    End Function

    ''' <summary>The .NET type a result column is sent as: from its declared SQL type, else from a value of it.</summary>
    Public Function ColumnType(ByVal declared As String, ByVal sample As Object) As Type
        Dim t As String = declared.ToUpperInvariant()
        If t.Contains("BIGINT") Then Return GetType(Long)
        If t.Contains("INT") Then Return GetType(Integer)
        If t.Contains("BIT") OrElse t.Contains("BOOL") Then Return GetType(Boolean)
        If t.Contains("DEC") OrElse t.Contains("NUMERIC") OrElse t.Contains("MONEY") Then Return GetType(Decimal)
        If t.Contains("FLOAT") OrElse t.Contains("REAL") OrElse t.Contains("DOUBLE") Then Return GetType(Double)
        If t.Contains("DATE") OrElse t.Contains("TIME") Then Return GetType(DateTime)
        If t.Contains("IMAGE") OrElse t.Contains("BINARY") OrElse t.Contains("BLOB") Then Return GetType(Byte())
        If t <> "" OrElse sample Is Nothing Then Return GetType(String)
        If TypeOf sample Is Long Then Return If(Math.Abs(CLng(sample)) > Integer.MaxValue, GetType(Long), GetType(Integer))
        If TypeOf sample Is Short OrElse TypeOf sample Is Byte Then Return GetType(Integer)
        If TypeOf sample Is Single Then Return GetType(Double)
        If TypeOf sample Is Integer OrElse TypeOf sample Is Double OrElse TypeOf sample Is Decimal OrElse TypeOf sample Is Boolean OrElse _
           TypeOf sample Is DateTime OrElse TypeOf sample Is Byte() Then Return sample.GetType()
        Return GetType(String)
    End Function
End Module
