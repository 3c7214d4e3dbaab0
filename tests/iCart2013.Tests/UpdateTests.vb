Imports System.IO
Imports System.Net
Imports System.Data.SqlClient
Imports iCart2013

''' <summary>
''' The downloads (iUpdate's and FormSync's DownFile), the ddns look-up of ModuleMain.sql() and
''' FormSentMail, against the web stand-in started for each test on a free port with a fresh folder.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named by a new GUID, so tests
    ''' never share files; Publish writes files here that the web server then answers with.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "web-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Port 0 lets the server take a free port; Start returns the port it actually took, which the
    ''' constructor puts into the proxy address.
    ''' </summary>
    Private ReadOnly web As New WebServer(0, folder)
    ''' <summary>
    ''' The default proxy is process-wide, so it is saved before the constructor changes it and
    ''' Dispose can put it back for later tests.
    ''' </summary>
    Private ReadOnly oldProxy As IWebProxy = WebRequest.DefaultWebProxy

    ''' <summary>
    ''' The folder must exist before the first request reaches the server; pointing the default
    ''' proxy at the local server sends every WebRequest made by the code under test there, so the
    ''' example host names are never looked up.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
        ' what http_proxy does for a started program
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & web.Start())
    End Sub

    ''' <summary>
    ''' The constructor is undone in reverse order: the proxy is restored first, so no later request
    ''' goes to a stopped port, and the server is stopped before its folder is deleted recursively.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = oldProxy
        web.Stop()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Puts random bytes at the web path (HOST/PATH) and returns them.</summary>
    Private Function Publish(ByVal webPath As String, ByVal size As Integer) As Byte()
        ' A VB array bound is the last index, so size - 1 gives exactly size bytes; a size of 0
        ' gives an empty array.
        Dim bytes(size - 1) As Byte
        ' Seeding with the size makes the content the same on every run for a given size.
        Call New Random(size).NextBytes(bytes)
        Dim file As String = Path.Combine(folder, webPath)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, bytes)
        Return bytes
    End Function

    ''' <summary>Stands as the proxy for the next request alone: answers it with the head and the body given, then closes.</summary>
    Private Shared Sub AnswerOnce(ByVal head As String, ByVal body As Byte())
        ' The listener only hands its port to the proxy setting after Start, when LocalEndpoint
        ' holds the port that was chosen.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' This replaces the proxy set by the constructor, so only requests made after this call
        ' come here; Dispose still restores the saved proxy.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        ' Accepting on a pool thread lets AnswerOnce return at once, so the caller can then send
        ' the request it answers.
        Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                   Using client As Sockets.TcpClient = listener.AcceptTcpClient(), stream As Sockets.NetworkStream = client.GetStream()
                                                       Dim reader As New StreamReader(stream)
                                                       ' This skips request lines up to the blank line that
                                                       ' ends the headers; at end of stream ReadLine gives
                                                       ' Nothing, which VB compares equal to "", so the
                                                       ' loop also stops there.
                                                       Do While reader.ReadLine() <> ""
                                                       Loop
                                                       Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(head & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                       stream.Write(bytes, 0, bytes.Length)
                                                       ' The body goes out as given, even when it is
                                                       ' shorter than the Content-Length in head; leaving
                                                       ' Using closes the connection, which ends the reply.
                                                       stream.Write(body, 0, body.Length)
                                                   End Using
                                                   ' Listening stops after one client, so exactly one
                                                   ' request is answered.
                                                   listener.Stop()
                                               End Sub)
    End Sub

    <Fact>
    Public Sub IUpdate_DownFile_WritesThePublishedProgramWithProgress()
        Dim published As Byte() = Publish("updates.example/cusfile/iCart2013.exe", 300000)
        Dim target As String = Path.Combine(folder, "iCart2013.exe")
        Using bar As New ProgressBar, status As New StatusBar
            iUpdate.Form1.DownFile("http://updates.example/cusfile/iCart2013.exe", target, bar, status)
            Assert.Equal(published, IO.File.ReadAllBytes(target))
            Assert.Equal(300000, bar.Maximum)
            Assert.Equal(300000, bar.Value)
            Assert.Equal("完成更新 0.3MB", status.Text)
            ' A download that breaks off leaves the program as it was.
            AnswerOnce("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 300000", New Byte(999) {})
            ' The reply promises 300000 bytes but sends 1000 and closes; any exception is
            ' swallowed because only the file's content afterwards is checked.
            Try
                iUpdate.Form1.DownFile("http://updates.example/cusfile/iCart2013.exe", target, bar, status)
            Catch ex As Exception
            End Try
            Assert.Equal(published, IO.File.ReadAllBytes(target))
        End Using
    End Sub

    <Fact>
    Public Sub FormSync_DownFile_WritesThePatchWithProgress()
        Dim published As Byte() = Publish("pos-updates.example/pos/download/pos/tienda_lite.exe", 160000)
        Dim target As String = Path.Combine(folder, "Patch.exe")
        Using bar As New ProgressBar, status As New StatusBar
            FormSync.DownFile("http://pos-updates.example/pos/download/pos/tienda_lite.exe", target, bar, status)
            Assert.Equal(published, IO.File.ReadAllBytes(target))
            Assert.Equal(160000, bar.Value)
            ' Both parts of the text come from 160000 bytes, shown as 0.2 MB with one decimal.
            Assert.Equal("下载更新 0.2/0.2MB", status.Text)
            ' A server that gives no length is read to its end.
            Dim other As Byte() = published.Reverse().ToArray()
            ' HTTP/1.0 with no Content-Length, so the body ends only when the connection closes;
            ' reversed bytes differ from the published file, proving the target was rewritten from
            ' this reply.
            AnswerOnce("HTTP/1.0 200 OK", other)
            FormSync.DownFile("http://pos-updates.example/pos/download/pos/tienda_lite.exe", target, bar, status)
            Assert.Equal(other, IO.File.ReadAllBytes(target))
        End Using
    End Sub

    <Fact>
    Public Sub Sql_Ddns_ConnectsToTheRegisteredAddressAndAnswersFForAnUnknownName()
        Dim dataFolder As String = Path.Combine(folder, "data")
        Dim tds As New TdsServer(0, dataFolder)
        Dim port As Integer = tds.Start()
        Try
            ' ddns.txt maps names to addresses, one name=address pair per LF-ended line; the
            ' lookup for shop must pick its entry and skip the other line.
            IO.File.WriteAllText(Path.Combine(folder, "ddns.txt"), "other=10.0.0.9" & vbLf & "shop=127.0.0.1" & vbLf)
            ' For the string "ddns:shop," & port & ",ds_shop", the expected prefix joins the
            ' looked-up address with \sqlexpress and the port, followed by the catalog.
            Dim s As String = sql("ddns:shop," & port & ",ds_shop")
            Assert.StartsWith("Data Source=127.0.0.1\sqlexpress," & port & ";Initial Catalog=ds_shop;", s)
            Assert.Equal("F", sql("ddns:nobody," & port & ",ds_shop"))
        Finally
            ' Clearing the pools closes pooled connections to the TDS server before it is stopped.
            SqlConnection.ClearAllPools()
            tds.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub FormSentMail_SendsItsMessageIntoTheOutboxWhenShown()
        ' The outbox is under the test's base directory, outside the per-test folder, so files
        ' from earlier runs stay; counting them first makes the check independent of them.
        Dim outbox As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "outbox")
        Dim before As Integer = If(Directory.Exists(outbox), Directory.GetFiles(outbox).Length, 0)
        Using f As New FormSentMail
            f.Show()
        End Using
        Dim mails As String() = Directory.GetFiles(outbox)
        Assert.Equal(before + 1, mails.Length)
        ' Max compares names as strings, so by the naming noted here it picks the newest message.
        Dim mail As String = IO.File.ReadAllText(mails.Max())  ' named by the time sent
        Assert.Contains("Account: mailaccount.example", mail)
        Assert.Contains("To: me <testuser@mail.example>", mail)
        Assert.Contains("Subject: BBB", mail)
        Assert.EndsWith("TestTest XXXXX", mail)
    End Sub
End Class
