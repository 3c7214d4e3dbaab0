' Build tool for the SQL Server Compact stand-in (stubs/System.Data.SqlServerCe): makes an empty
' .sdf (a SQLite file) with SqlCeEngine.CreateDatabase and runs a schema script written in SQL
' Server Compact's dialect through SqlCeCommand, statement by statement (split on ";" or GO).
' Usage: sdfmake OUT.sdf SCHEMA.sql
Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions

Module Program
    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: sdfmake OUT.sdf SCHEMA.sql")
            Return 2
        End If
        Dim script As String = Regex.Replace(IO.File.ReadAllText(args(1)), "--[^\r\n]*", "")
        Dim engine As New SqlCeEngine("Data Source=" & args(0))
        engine.CreateDatabase()
        Using con As New SqlCeConnection("Data Source=" & args(0))
            con.Open()
            For Each statement As String In Regex.Split(script, "^\s*GO\s*$|;", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If statement.Trim().Length > 0 Then
                    Dim cmd As New SqlCeCommand(statement, con)
                    cmd.ExecuteNonQuery()
                End If
            Next
        End Using
        Return 0
    End Function
End Module
