Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Holds the shared connection state and data helpers for a handheld client that works against a
''' remote SQL Server through ConPublic and against local SQL Server CE databases through ConLocal
''' and ConSetting. The remote connection string CusConnStr is built and test-opened by sql;
''' TestRemote then opens ConPublic and records the outcome in RemoteOnline, and the SQL_quiry1,
''' SQL_quiryImg and loadTable helpers run statements over that string. Settings live in a local
''' Config table that GetSettings and SetSettings read and write, and loadTable falls back to the
''' stored "CusConnectionString" entry when CusConnStr is empty. The local helpers use ConLocal and
''' ConSetting without a null check, so both must be set before the first call. Most failures come
''' back as the sentinel strings "false" or "F", or as Nothing, rather than as exceptions.
''' </summary>
Module ModuleMain
    ''' <summary>
    ''' Shared remote connection. SQL_quiry1 and SQL_quiryImg replace it with a freshly opened
    ''' connection on every call, and TestRemote opens it only when it is Nothing or closed.
    ''' </summary>
    Public ConPublic As SqlConnection
    ''' <summary>
    ''' Local CE connection used by the SQL_quiryLocal helpers, loadTableLocal2 and
    ''' SQL_quirySaveImg. Each of them opens it on demand, and none of them closes it.
    ''' </summary>
    Public ConLocal As SqlCeConnection
    ''' <summary>
    ''' CE connection to the Config table behind GetSettings and SetSettings.
    ''' </summary>
    Public ConSetting As SqlCeConnection
    Public GDDetallesTop As Integer
    Public GDDetallesHeight As Integer
    ''' <summary>
    ''' Used by loadTable only when loadbigdatas is set. It becomes both the Connect Timeout value
    ''' in the connection string and the command timeout in seconds.
    ''' </summary>
    Public DownloadTimeout As Integer = 3000
    ''' <summary>
    ''' sql writes this value into the connection string as ";Connect Timeout=5". loadTable later
    ''' searches for that exact text, so changing this value after the string is built makes that
    ''' search find nothing.
    ''' </summary>
    Public ConnectTimeout As Integer = 5
    ''' <summary>
    ''' Directory of the first module of the executing assembly.
    ''' </summary>
    Public AppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
    Public DBPath As String = ""
    ''' <summary>
    ''' Empty means not initialised: SQL_quiry1 and SQL_quiryImg refuse to run, and loadTable
    ''' reloads the value from settings.
    ''' </summary>
    Public CusConnStr As String = "" '当前连接的数据库
    Public DateBaseName As String = ""
    ''' <summary>
    ''' Address that TestRemote passes to sql. When it is empty, TestRemote marks the remote side
    ''' offline (2) without trying to connect.
    ''' </summary>
    Public CusConnectionString1 As String = "" '保存原值
    Public CusConnectionString2 As String = ""
    Public CusConnectionString3 As String = ""
    Public CusConnectionString4 As String = ""
    Public CusConnectionString2Txt As String = ""
    Public CusConnectionString3Txt As String = ""
    Public CusConnectionString4Txt As String = ""
    '基本销售类型
    Public DefaultOrderType As String = "Orders"


    Public productLocal_count As Integer = 0
    Public UseLocalDatas As Boolean = False '是否远端过来的2010测试状态
    Public IsMobileDevice As Boolean = False '是否在手持设备运行
    ''' <summary>
    ''' Once loadTableLocal2 sets this to True, every later call to loadTableLocal2 returns Nothing.
    ''' Nothing in this module clears it.
    ''' </summary>
    Public LoadingLocalDate As Boolean = False
    ''' <summary>
    ''' 0 until tested, 1 after a successful open, 2 after a failure or when there is no address.
    ''' </summary>
    Public RemoteOnline As Integer = 0
    Public OID As Integer = 0
    '基本字体大小
    Public FontSize As Integer = 11

    '用于初始化数据库
    Public InitDBlocal As Boolean = True
    Public remoteStockFiter As Boolean = False
    Public sentDates As Boolean = False
    '远端SQL Server的账号,在iCart2013.exe.config里设置
    Public SqlUser As String = System.Configuration.ConfigurationManager.AppSettings("SqlUser")
    ''' <summary>
    ''' Both values are read once, when the module initialises, and sql splices them into the
    ''' connection string as plain text.
    ''' </summary>
    Public SqlPassword As String = System.Configuration.ConfigurationManager.AppSettings("SqlPassword")

    ''' <summary>
    ''' Runs one statement on the remote server. With no_msg set, it returns the first column of the
    ''' first row as text, or "" when there is no row or the execution throws. Without no_msg, it
    ''' executes the statement, discards the result and returns "". It returns "false" for empty
    ''' SQL, a missing connection string or a connection failure.
    ''' </summary>
    Public Function SQL_quiry1(ByVal Sql_str As String, Optional ByVal no_msg As Boolean = False) As String
        If Sql_str.Length = 0 Then '如果没有查询语句
            Return "false"
        End If

        If CusConnStr.Length = 0 Then '连接语句不存在
            MsgBox("连接属性未初始化")
            Return "false"
        End If

        Try
            ' Lets the UI repaint before the blocking connection open.
            Application.DoEvents()
            Dim SqlCmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand
            Try
                '利用SQL连接字符串连接到数据库
                If ConPublic Is Nothing Then ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                ' Any open connection is closed and a new one is built from CusConnStr. A changed
                ' CusConnStr therefore takes effect on the very next call.
                If ConPublic.State = ConnectionState.Open Then
                    ConPublic.Close()
                End If
                If ConPublic.State = ConnectionState.Closed Then
                    ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                    ConPublic.Open()
                End If
                With SqlCmd
                    .Connection = ConPublic
                    ' Command timeout is in seconds.
                    .CommandTimeout = 600000
                    .CommandText = Sql_str
                    .CommandType = CommandType.Text
                    Dim result_str As Object = ""
                    If no_msg Then
                        Try
                            result_str = .ExecuteScalar
                            ' A SQL NULL comes back as DBNull, whose ToString is "", so a NULL and
                            ' an empty table give the same result.
                            If result_str IsNot Nothing Then
                                result_str = result_str.ToString
                            Else
                                result_str = ""
                            End If
                        Catch ex As Exception

                        End Try

                    Else
                        .ExecuteScalar()
                    End If
                    Return result_str.ToString
                End With
            Catch ex As Exception
                Return "false"
            Finally
                ' Only the command is disposed; ConPublic stays open for TestRemote and for later
                ' calls.
                SqlCmd.Dispose()
            End Try
        Catch ex As Exception
            Return "false"
        End Try
    End Function
    '下载图片
    Public Function SQL_quiryImg(ByVal Sql_str As String) As Byte()
        ' Returns the first column of the first row as a byte array, or Nothing on empty SQL, no
        ' connection string, failure or a SQL NULL.
        If Sql_str.Length = 0 Then '如果没有查询语句
            Return Nothing
        End If

        If CusConnStr.Length = 0 Then '连接语句不存在
            MsgBox("连接属性未初始化")
            Return Nothing
        End If

        Try
            Application.DoEvents()
            Try
                '利用SQL连接字符串连接到数据库
                If ConPublic Is Nothing Then ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                If ConPublic.State = ConnectionState.Open Then
                    ConPublic.Close()
                End If
                If ConPublic.State = ConnectionState.Closed Then
                    ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                    ConPublic.Open()
                End If
                Dim SqlCmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand
                With SqlCmd
                    .Connection = ConPublic
                    .CommandTimeout = 600000
                    .CommandText = Sql_str
                    .CommandType = CommandType.Text
                    Dim dbret As Object = Nothing
                    Try
                        dbret = .ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    ' dbret stays Nothing when the query has no rows or throws, and that Nothing
                    ' is returned unchanged. A value that is not a byte array fails the conversion
                    ' at Return, and the outer Catch turns that into Nothing.
                    If dbret IsNot DBNull.Value Then
                        Return dbret
                    Else
                        Return Nothing
                    End If
                End With
            Catch ex As Exception
                Return Nothing
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Splits the text on ';' and runs each non-empty piece in order, so "A;;B" runs A and then B.
    ''' No transaction is used: a failure stops at that statement, returns "false" and leaves the
    ''' earlier statements applied. Success returns "".
    ''' </summary>
    Public Function SQL_quiryLocalSave(ByVal Sql_str As String, Optional ByVal no_msg As Boolean = False) As String
        Dim ComLocal = New SqlCeCommand
        ComLocal.Connection = ConLocal
        Try
            If ConLocal.State = ConnectionState.Closed Then
                ConLocal.Open()
            End If
            For Each sql1 As String In Sql_str.Split(";")
                If sql1.Length > 0 Then
                    ComLocal.CommandText = sql1
                    ComLocal.ExecuteNonQuery()
                End If
            Next
            Return ""
        Catch ex As Exception
            Return "false"
        Finally
            ComLocal.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Local counterpart of SQL_quiry1. With no_msg set, it returns the scalar as text, or "" on no
    ''' row or on a swallowed error. Otherwise it runs ExecuteNonQuery and returns "". An open
    ''' failure or a non-query failure gives "false".
    ''' </summary>
    Public Function SQL_quiryLocal(ByVal Sql_str As String, Optional ByVal no_msg As Boolean = False) As String
        Dim ComLocal As SqlCeCommand = New SqlCeCommand
        ComLocal.Connection = ConLocal
        Try
            If ConLocal.State = ConnectionState.Closed Then
                ConLocal.Open()
            End If
            ComLocal.CommandText = Sql_str
            Dim result_str As Object = ""
            If no_msg Then
                Try
                    result_str = ComLocal.ExecuteScalar
                    If result_str IsNot Nothing Then
                        result_str = result_str.ToString
                    Else
                        result_str = ""
                    End If

                Catch ex As Exception

                End Try

            Else
                ComLocal.ExecuteNonQuery()
            End If
            Return result_str.ToString
        Catch ex As Exception
            Return "false"
        Finally
            ComLocal.Dispose()
        End Try

    End Function

    Public localPtable2 As SqlCeResultSet
    Public rowCount As Integer
    ''' <summary>
    ''' Returns an updatable result set over ConLocal and stores its row count in rowCount. The
    ''' LoadingLocalDate check comes before LoadingLocalDate1 is applied, so a call that passes True
    ''' still runs, but every call after it returns Nothing.
    ''' </summary>
    Public Function loadTableLocal2(ByVal sqlstr As String, Optional ByVal init As Boolean = False, Optional ByVal LoadingLocalDate1 As Boolean = False) As SqlCeResultSet
        If ConLocal.State = ConnectionState.Closed Then
            ConLocal.Open()
        End If
        If LoadingLocalDate Then
            Return Nothing
        End If
        If LoadingLocalDate1 Then
            LoadingLocalDate = LoadingLocalDate1
        End If
        ' With init set and InitDBlocal true, the whole Products table is opened directly through
        ' the Barcode1 index and also cached in localPtable2. With init set and InitDBlocal false,
        ' the method returns Nothing.
        If init Then
            If InitDBlocal Then
                Dim ComLocal As New SqlCeCommand
                ComLocal.Connection = ConLocal
                ComLocal.CommandType = CommandType.TableDirect
                ComLocal.CommandText = "Products"
                ComLocal.IndexName = "Barcode1"
                ' Updatable lets callers edit rows through the result set itself.
                Dim rs = ComLocal.ExecuteResultSet(ResultSetOptions.Updatable)
                localPtable2 = rs
                rowCount = rs.ResultSetView.Count
                Return rs
            Else
                Return Nothing
            End If
        End If

        ' Any other request runs sqlstr as a query, with the Barcode1 index hint.
        Dim ComLocal1 As New SqlCeCommand(sqlstr, ConLocal)
        ComLocal1.IndexName = "Barcode1"
        Dim rs1 = ComLocal1.ExecuteResultSet(ResultSetOptions.Updatable)
        rowCount = rs1.ResultSetView.Count
        Return rs1
    End Function
    ''' <summary>
    ''' Writes the image bytes into Products.Image for every row whose UserCode matches, using
    ''' parameters instead of concatenated SQL. Errors are shown in a message box, not returned.
    ''' </summary>
    Public Sub SQL_quirySaveImg(ByVal UserCode As String, ByVal Bytes As Byte())
        If UserCode.Length = 0 Or Bytes Is Nothing Then
            Exit Sub
        End If
        Dim ComLocal = New SqlCeCommand
        ComLocal.Connection = ConLocal
        Application.DoEvents()
        Try
            If ConLocal.State = ConnectionState.Closed Then
                ConLocal.Open()
            End If
            ComLocal.CommandText = "UPDATE   Products  SET Image =  @bytes  WHERE UserCode = @usercode "
            ComLocal.Parameters.Add("@bytes", SqlDbType.Image).Value = Bytes
            ComLocal.Parameters.Add("@usercode", SqlDbType.NVarChar).Value = UserCode
            ComLocal.ExecuteNonQuery()
        Catch exp As Exception
            MsgBox("[SQL_quirySaveImg]" & exp.Message)
        Finally
            ComLocal.Dispose()
        End Try

        Exit Sub
    End Sub
    ''' <summary>
    ''' Formats the text with two decimals and grouped digits; the fifth FormatNumber argument is
    ''' GroupDigits. For example, "1234.5" becomes "1,234.50" under a culture that groups with
    ''' commas. Nothing or an empty string formats as zero, and non-numeric text makes FormatNumber
    ''' throw, which returns "0".
    ''' </summary>
    Public Function FormatNumber_SaleDiamelBits(ByVal number As String) As String
        Try
            If number Is Nothing Then
                Return FormatNumber("0", 2, , , True)
            End If
            If number.Length = 0 Then
                Return FormatNumber("0", 2, , , True)
            End If
            Return FormatNumber(number, 2, , , True)
        Catch ex As Exception
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Fills a DataTable from the remote server on a new connection, which the adapter opens and
    ''' closes itself. On failure, the message goes to FormSync's status bar and the method returns
    ''' Nothing.
    ''' </summary>
    Public Function loadTable(ByVal sqlstr As String, Optional ByVal loadbigdatas As Boolean = False) As DataTable
        Try
            Dim Dt As DataTable
            If CusConnStr.Length = 0 Then
                ' GetSettings yields Nothing when the key is absent, which IsNullOrEmpty also
                ' catches.
                CusConnStr = GetSettings("CusConnectionString")
                If String.IsNullOrEmpty(CusConnStr) Then
                    MsgBox("连接属性未初始化")
                    Return Nothing
                End If
            End If
            Dim ComRemote As SqlCommand
            Dim ConRemote As SqlConnection
            If loadbigdatas Then
                ' For big downloads, "...;Connect Timeout=5" becomes "...;Connect Timeout=3000". A
                ' string without that exact text is left unchanged.
                ConRemote = New SqlConnection(CusConnStr.Replace(";Connect Timeout=" & ConnectTimeout, ";Connect Timeout=" & DownloadTimeout))
            Else
                ConRemote = New SqlConnection(CusConnStr)
            End If

            ComRemote = New SqlCommand(sqlstr, ConRemote)
            If loadbigdatas Then ComRemote.CommandTimeout = DownloadTimeout
            Dim Da As New SqlDataAdapter
            ComRemote.CommandType = CommandType.Text
            Da.SelectCommand = ComRemote
            Dt = New DataTable
            Da.Fill(Dt)
            Return Dt
        Catch exp As Exception

            FormSync.StatusBar1.Text = "[load]" & exp.Message
            Return Nothing

        Finally
        End Try
    End Function
    ''' <summary>
    ''' Mirrors the native memory-status structure field for field. The order and the 32-bit widths
    ''' must stay as they are for the marshalling to line up.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
    Friend Structure MEMORYSTATUS
        Public dwLength As UInt32
        Public dwMemoryLoad As UInt32
        Public dwTotalPhys As UInt32
        Public dwAvailPhys As UInt32
        Public dwTotalPageFile As UInt32
        Public dwAvailPageFile As UInt32
        Public dwTotalVirtual As UInt32
        Public dwAvailVirtual As UInt32
    End Structure
    ''' <summary>
    ''' Native call from CoreDll that fills the structure by reference.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("CoreDll.Dll", SetLastError:=True, ExactSpelling:=True, _
        EntryPoint:="GlobalMemoryStatus", CharSet:=CharSet.Ansi)> _
    Friend Function GlobalMemoryStatus(ByRef ms As MEMORYSTATUS) As Integer
    End Function

    '进程内存状态函数（调用getmemoryStatus计算）
    Public Function GetMemory() As MEMORYSTATUS
        ' If the native call throws, the zero-filled structure is returned instead.
        Dim ms As MEMORYSTATUS
        Try
            ms = New MEMORYSTATUS
            Call GlobalMemoryStatus(ms)
            Return ms
        Catch ex As Exception
            Return ms
        End Try
    End Function
    Public Function NowMemory() As String
        ' Available physical memory in MB, rounded by CInt to the nearest even number on ties. For
        ' example, 52,953,088 bytes is 50.5 MB, which gives ":50 MB".
        Return ":" & CInt(GetMemory.dwAvailPhys / 1024 / 1024) & " MB"
    End Function
    Public Sub TestRemoteInit()
        ' Same check as TestRemote, but with no error message box.
        TestRemote(False)
    End Sub
    ''' <summary>
    ''' Ensures ConPublic is open and sets RemoteOnline to 1 on success or 2 on failure. sql is
    ''' called with StrSolo True, so a full "Data Source=" string is used without a test open. When
    ''' sql returns "F", the previous CusConnStr is kept and the open is still attempted. Errors
    ''' raised inside sql, including those from its HTTP lookup, land in this Catch.
    ''' </summary>
    Public Sub TestRemote(Optional ByVal showErrmsg As Boolean = True, Optional ByVal showAllrmsg As Boolean = False)
        Try
            If CusConnectionString1.Length = 0 Then
                RemoteOnline = 2
                Exit Sub
            End If
            If ConPublic Is Nothing Then
                Dim strConnection As String
                strConnection = sql(CusConnectionString1, True)

                If strConnection = "F" Then
                Else
                    CusConnStr = strConnection
                End If
                ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                ConPublic.Open()
                RemoteOnline = 1
            Else
                ' Only a closed connection is rebuilt. An open one is simply marked online, and
                ' any other state leaves RemoteOnline as it was.
                If ConPublic.State = ConnectionState.Closed Then
                    Dim strConnection As String
                    strConnection = sql(CusConnectionString1, True)

                    If strConnection = "F" Then
                    Else
                        CusConnStr = strConnection
                    End If
                    ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                    ConPublic.Open()
                    RemoteOnline = 1
                ElseIf ConPublic.State = ConnectionState.Open Then
                    RemoteOnline = 1
                End If
            End If

        Catch ex As Exception
            If showErrmsg Then
                MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            End If
            RemoteOnline = 2
        End Try
    End Sub
    ''' <summary>
    ''' Forces a reconnect with the current CusConnStr and reports the result in a message box. If
    ''' ConPublic is Nothing, the State access throws and the method reports failure and sets
    ''' RemoteOnline to 2.
    ''' </summary>
    Public Sub TestRemote2()
        Try

            If ConPublic.State = ConnectionState.Closed Then
                ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                ConPublic.Open()
                RemoteOnline = 1
            ElseIf ConPublic.State = ConnectionState.Open Then
                ConPublic.Close()
                ConPublic = New System.Data.SqlClient.SqlConnection(CusConnStr)
                ConPublic.Open()
                RemoteOnline = 1
            End If
            MsgBox("成功连接.")
        Catch ex As Exception
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            RemoteOnline = 2
        End Try
    End Sub
    ''' <summary>
    ''' Returns the Value stored for Name in Config, or Nothing when there is no row. Errors
    ''' propagate to the caller.
    ''' </summary>
    Public Function GetSettings(ByVal Name As String) As String

        If ConSetting.State = ConnectionState.Closed Then
            ConSetting.Open()
        End If
        Dim SqlCmd As New SqlCeCommand("select Value from Config where Name=@name", ConSetting)
        SqlCmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = Name
        Return SqlCmd.ExecuteScalar

    End Function
    ''' <summary>
    ''' Returns "F" for an empty value or any error. A missing name is inserted first; the insert's
    ''' row count then makes id non-Nothing, so the update also runs on that row. Both paths end in
    ''' "ok".
    ''' </summary>
    Public Function SetSettings(ByVal Name1 As String, ByVal value1 As String) As String
        Try
            If value1.Length = 0 Then
                Return "F"
            End If
            If ConSetting.State = ConnectionState.Closed Then
                ConSetting.Open()
            End If
            Dim SqlCmd As New SqlCeCommand("select ID from Config where Name=@name", ConSetting)
            SqlCmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = Name1
            Dim id As String = SqlCmd.ExecuteScalar
            If id Is Nothing Then
                SqlCmd = New SqlCeCommand("INSERT INTO Config ([Name],[Value]) VALUES (@name,@value)", ConSetting)
                SqlCmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = Name1
                SqlCmd.Parameters.Add("@value", SqlDbType.NVarChar).Value = value1
                id = SqlCmd.ExecuteNonQuery
            End If
            If id IsNot Nothing Then
                SqlCmd = New SqlCeCommand("update Config set [Value]=@value WHERE [Name] = @name", ConSetting)
                SqlCmd.Parameters.Add("@value", SqlDbType.NVarChar).Value = value1
                SqlCmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = Name1
                id = SqlCmd.ExecuteNonQuery
                Return "ok"
            End If
            Return "F"
        Catch ex As Exception
            Return "F"
        End Try
    End Function
    ''' <summary>
    ''' Turns an address into a tested SQL Server connection string, or "F" on failure. The address
    ''' takes one of three forms: a full "Data Source=" string; "host[,port[,db]]"; or the same with
    ''' a "ddns:" or "DDNS:" prefix, whose host is resolved over HTTP. The port defaults to 1433 and
    ''' the database to ds_shop, and dbname1 applies only when the address has no third field.
    ''' </summary>
    Public Function sql(ByVal ip As String, Optional ByVal StrSolo As Boolean = False, Optional ByVal dbname1 As String = "ds_shop")
        ' A match at index 0 means the text starts with the prefix.
        If ip.IndexOf("Data Source=") = 0 Then
            If StrSolo Then
                Return ip
            End If
            Dim Sconc As New System.Data.SqlClient.SqlConnection(ip)
            Try
                Sconc.Open()
                Sconc.Close()
                Return Sconc.ConnectionString
            Catch ex As Exception
                Return "F"
            End Try
        End If
        Dim isDdns As Boolean
        isDdns = False
        If ip.IndexOf("ddns:") = 0 Then
            ip = ip.Replace("ddns:", "")
            isDdns = True
        ElseIf ip.IndexOf("DDNS:") = 0 Then
            ip = ip.Replace("DDNS:", "")
            isDdns = True
        End If
        Dim CM As New System.Data.SqlClient.SqlConnection()
        Dim port As String = "1433"
        Dim dbname As String = "ds_shop"
        ' For example, "host,1500,shop2" gives ip "host", port "1500" and dbname "shop2", while
        ' "host,1500" keeps ds_shop unless dbname1 says otherwise.
        If ip.IndexOf(",") > 0 Then
            port = ip.Substring(ip.IndexOf(",") + 1, ip.Length - ip.IndexOf(",") - 1)
            If port.IndexOf(",") > 0 Then
                dbname = port.Substring(port.IndexOf(",") + 1, port.Length - port.IndexOf(",") - 1)
                port = port.Substring(0, port.IndexOf(","))
            Else
                If dbname1.Length > 0 Then
                    If Not dbname1 = "ds_shop" Then
                        dbname = dbname1
                    End If
                End If
            End If
            ip = ip.Substring(0, ip.IndexOf(","))
        Else
            If dbname1.Length > 0 Then
                If Not dbname1 = "ds_shop" Then
                    dbname = dbname1
                End If
            End If
        End If
        ' dbname is reused here as the whole tail of the connection string: catalog, credentials
        ' and timeout.
        dbname = ";Initial Catalog=" & dbname & ";Persist Security Info=True;User ID=" & SqlUser & ";Password=" & SqlPassword & ";Connect Timeout=" & ConnectTimeout

        ' This lookup sits outside any Try, so network errors propagate to the caller. Text after
        ' the first ':' in the reply is dropped, so "host:port" becomes "host", and an empty reply
        ' gives "F".
        If isDdns Then
            Dim myStream As System.IO.Stream
            Dim url As String = "http://dvr.example/sql/?user=" & ip
            Dim myRequest As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(url), Net.HttpWebRequest)
            Dim myResponse As System.Net.HttpWebResponse = DirectCast(myRequest.GetResponse(), Net.HttpWebResponse)
            myStream = myResponse.GetResponseStream()
            Dim myReader As System.IO.StreamReader = New System.IO.StreamReader(myStream, System.Text.Encoding.Default)
            Dim returnstring = myReader.ReadToEnd()
            myStream.Close()
            If returnstring.Length = 0 Then
                Application.DoEvents()
                Return "F"
            End If
            If returnstring.IndexOf(":") > 0 Then
                returnstring = returnstring.Substring(0, returnstring.IndexOf(":"))
            End If
            CM.ConnectionString = "Data Source=" & returnstring & "\sqlexpress," & port & dbname
        Else
            ' The server name always gets the "\sqlexpress" instance suffix and ",port". For
            ' example: "Data Source=host\sqlexpress,1500;Initial Catalog=shop2;...".
            CM.ConnectionString = "Data Source=" & ip & "\sqlexpress," & port & dbname
        End If
        Application.DoEvents()
        Try
            ' Opening and then closing the connection checks it before the string is returned.
            CM.Open()
            CM.Close()
            Return CM.ConnectionString
        Catch exp As Exception
            Return "F"
        End Try
    End Function
End Module
''' <summary>
''' Launches Windows CE control panel applets by running ctlpnl.exe with cplmain.cpl arguments.
''' </summary>
Class ControlApplet
    ''' <summary>
    ''' Each value is passed as the applet index to cplmain.cpl, so the numbers must not be
    ''' renumbered.
    ''' </summary>
    Public Enum AppletType
        Contrast = 0
        Password = 1
        OwnerInformation = 2
        Power = 3
        Memory = 4
        About = 5
        Backlight = 6
        AlignScreen = 7
        InputMethod = 8
        SoundsReminders = 9
        RemovePrograms = 10
        Menus = 11
        Buttons = 12
        TodaySettings = 13
        PCConnections = 14
        ModemConnections = 15
        Clock = 16
        NetworkConnections = 17
        RegionalSettings = 18
    End Enum
    ''' <summary>
    ''' Opens the applet on a given tab. For example, (Clock, 1) gives the arguments
    ''' "cplmain.cpl,16,1". The process is started without waiting for it.
    ''' </summary>
    Shared Sub ShowApplet(ByVal applet As AppletType, ByVal tabIndex As Byte)
        Dim psi As New ProcessStartInfo
        psi.FileName = "\Windows\ctlpnl.exe"
        psi.Arguments = String.Format("cplmain.cpl,{0},{1}", CType(applet, Byte), tabIndex)
        Process.Start(psi)
    End Sub

    ''' <summary>
    ''' Same launch as the overload above, without a tab index, so the applet opens on its default
    ''' tab.
    ''' </summary>
    Shared Sub ShowApplet(ByVal applet As AppletType)
        Dim psi As New ProcessStartInfo
        psi.FileName = "\Windows\ctlpnl.exe"
        psi.Arguments = String.Format("cplmain.cpl,{0}", CType(applet, Byte))
        Process.Start(psi)
    End Sub
End Class
