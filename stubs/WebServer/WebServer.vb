' Stand-in for the web services the programs call by name, which can't be reached here:
'   http://updates.example/ip              the update server's echo of the caller's address
'   http://updates.example/cusfile/NAME    the update server's files (iUpdate downloads iCart2013.exe)
'   http://pos-updates.example/PATH        the patch file (FormSync's 下载)
'   http://dvr.example/sql/?user=NAME      the DDNS look-up: the address registered for NAME, empty if unknown
' Programs reach it as their HTTP proxy: start them with http_proxy=http://127.0.0.1:PORT.
' Files are served from FOLDER/HOST/PATH (e.g. FOLDER/updates.example/cusfile/iCart2013.exe); DDNS names
' are listed in FOLDER/ddns.txt, one "NAME=ADDRESS" a line.
' Start: mono WebServer.exe [PORT] [FOLDER]   (defaults 8080 and the current folder)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class WebServer
    Private ReadOnly listener As TcpListener
    Private ReadOnly folder As String

    Public Sub New(ByVal port As Integer, ByVal folder As String)
        listener = New TcpListener(IPAddress.Loopback, port)
        Me.folder = Path.GetFullPath(folder)
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Dim server As New WebServer(If(args.Length > 0, CInt(args(0)), 8080), If(args.Length > 1, args(1), "."))
        Console.WriteLine("WebServer on 127.0.0.1:" & server.Start() & ", serving " & server.folder)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts listening (port 0 picks a free one) and returns the port.</summary>
    Public Function Start() As Integer
        listener.Start()
        Dim t As New Thread(AddressOf Accept) With {.IsBackground = True}
        t.Start()
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub Accept()
        Try
            Do
                ThreadPool.QueueUserWorkItem(AddressOf Serve, listener.AcceptTcpClient())
            Loop
        Catch ex As Exception
            ' stopped
        End Try
    End Sub

    Private Sub Serve(ByVal state As Object)
        Using client As TcpClient = DirectCast(state, TcpClient), stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim target As String = reader.ReadLine().Split(" "c)(1)
            Dim host As String = ""
            Dim line As String = reader.ReadLine()
            Do While line <> ""
                If line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = line.Substring(5).Trim()
                line = reader.ReadLine()
            Loop
            ' a proxy request names the whole URL; a direct one only the path
            Dim url As New Uri(If(target.StartsWith("/"), "http://" & host & target, target))
            Dim body As Stream
            Dim status As String = "200 OK"
            Dim file As String = Path.Combine(folder, url.Host, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
            If url.Host = "updates.example" AndAlso url.AbsolutePath = "/ip" Then
                body = New MemoryStream(Encoding.ASCII.GetBytes(CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString()))
            ElseIf url.Host = "dvr.example" AndAlso url.AbsolutePath = "/sql/" Then
                body = New MemoryStream(Encoding.UTF8.GetBytes(Lookup(url.Query)))
            ElseIf IO.File.Exists(file) Then
                body = IO.File.OpenRead(file)
            Else
                status = "404 Not Found"
                body = New MemoryStream()
            End If
            Using body
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                body.CopyTo(stream)
            End Using
        End Using
    End Sub

    ''' <summary>The address ddns.txt registers for the query's user, or "" when there is none.</summary>
    Private Function Lookup(ByVal query As String) As String
        Dim list As String = Path.Combine(folder, "ddns.txt")
        If Not IO.File.Exists(list) Then Return ""
        For Each pair As String In query.TrimStart("?"c).Split("&"c)
            If pair.StartsWith("user=") Then
                Dim name As String = Uri.UnescapeDataString(pair.Substring(5))
                For Each entry As String In IO.File.ReadAllLines(list)
                    If entry.StartsWith(name & "=") Then Return entry.Substring(name.Length + 1).Trim()
                Next
            End If
        Next
        Return ""
    End Function
End Class
