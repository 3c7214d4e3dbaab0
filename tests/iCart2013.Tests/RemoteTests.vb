Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports iCart2013

''' <summary>
''' ModuleMain's work with the shop's server (sql(), SQL_quiry1, loadTable, SQL_quiryImg) against the
''' SQL Server stand-in, started for each test on a free port with a fresh data folder.
''' </summary>
Public Class RemoteTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary folder named with a GUID, so one test's database files
    ''' never meet another's, and Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "tds-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Port 0 lets the server pick a free port. Start returns the port it bound. Field initializers
    ''' run in declaration order, so folder is set before server, and server is built before port
    ''' calls Start.
    ''' </summary>
    Private ReadOnly server As New TdsServer(0, folder)
    Private ReadOnly port As Integer = server.Start()

    Public Sub New()
        ' Host, port and database joined by commas is the short form that sql() expands (see the
        ' first test). TestRemoteInit then uses it.
        CusConnectionString1 = "127.0.0.1," & port & ",ds_shop"
        ' Clearing the shared connection makes TestRemoteInit connect to this test's port instead
        ' of keeping one left by an earlier test.
        ConPublic = Nothing
        TestRemoteInit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ConPublic = Nothing
        ' The module-level connection strings are shared by every test class, so they are emptied
        ' to keep later tests from reaching this port after the server stops.
        CusConnStr = ""
        CusConnectionString1 = ""
        ' Pooled physical connections to this port are dropped before the server stops, so a later
        ' test cannot draw a dead one from the pool.
        SqlConnection.ClearAllPools()
        server.Stop()
        ' The folder is deleted only after Stop, when the server no longer holds its files.
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>A port nothing listens on.</summary>
    Private Shared Function DeadPort() As Integer
        ' Binding port 0 makes the system assign a free port. Reading it and then stopping the
        ' listener gives a port that nothing listens on right afterwards, so a connect to it is
        ' refused.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        DeadPort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    <Fact>
    Public Sub Sql_ConnectsByHostPortAndDatabase()
        ' TestRemoteInit in the constructor has already reached the server, which sets
        ' RemoteOnline to 1.
        Assert.Equal(1, RemoteOnline)
        Dim s As String = sql("127.0.0.1," & port & ",ds_shop")
        Assert.StartsWith("Data Source=127.0.0.1\sqlexpress," & port & ";Initial Catalog=ds_shop;", s)
        Using con As New SqlConnection(s)
            con.Open()
            Assert.Equal("ds_shop", con.Database)
        End Using
    End Sub

    <Fact>
    Public Sub Sql_TakesTheDatabaseFromTheTextElseFromTheArgument()
        ' Copying the data file gives the server a second database, shop2, so the two names can be
        ' told apart.
        File.Copy(Path.Combine(folder, "ds_shop.db"), Path.Combine(folder, "shop2.db"))
        ' A database named in the text (its third comma part) wins over the argument. With only
        ' host and port, as on the next line, the argument names the database.
        Assert.Contains(";Initial Catalog=shop2;", CStr(sql("127.0.0.1," & port & ",shop2", False, "ds_shop")))
        Assert.Contains(";Initial Catalog=shop2;", CStr(sql("127.0.0.1," & port, False, "shop2")))
        Assert.Contains(";Initial Catalog=ds_shop;", CStr(sql("127.0.0.1," & port & ",ds_shop", False, "shop2")))
        ' When the named database does not exist on the server, sql() answers "F" instead of a
        ' connection string.
        Assert.Equal("F", sql("127.0.0.1," & port & ",nodb"))
    End Sub

    <Fact>
    Public Sub Sql_FullDataSourceStringIsOpenedOrKeptAsItIs()
        ' Connect Timeout=2 keeps the failing attempts below short.
        Dim full As String = "Data Source=127.0.0.1\sqlexpress," & port & ";Initial Catalog=ds_shop;User ID=sa;Password=pw;Connect Timeout=2"
        Assert.StartsWith("Data Source=127.0.0.1\sqlexpress," & port & ";Initial Catalog=ds_shop;", CStr(sql(full)))
        ' Only the port is swapped, so dead differs from full in that part alone.
        Dim dead As String = full.Replace("," & port & ";", "," & DeadPort() & ";")
        ' With True as the second argument, the string comes back unchanged even though nothing
        ' answers on it. Without that argument (next line), the failed open gives "F".
        Assert.Equal(dead, sql(dead, True))
        Assert.Equal("F", sql(dead))
    End Sub

    <Fact>
    Public Sub Sql_AnswersFWhenNoServerRuns()
        Assert.Equal("F", sql("127.0.0.1," & DeadPort() & ",ds_shop"))
    End Sub

    <Fact>
    Public Sub SqlQuiry1_InsertBatchAnswersTheNewIdentity()
        ' Customers starts empty, so scope_identity after the first insert gives 1.
        Dim first As String = SQL_quiry1("INSERT INTO Customers ([CompanyName],[Address],[Phone]) VALUES (N'王五',N'',N'555-01');select scope_identity()", True)
        ' Two inserts in one batch without semicolons: scope_identity reports the identity of the
        ' last one, 2.
        Dim second As String = SQL_quiry1("INSERT INTO [Purchase] ([SupplierID], [SubTotal], [Remark]) VALUES (1,12.5,N'进货') INSERT INTO [Purchase] ([SupplierID]) VALUES (2) select scope_identity()", True)
        Assert.Equal("1", first)
        Assert.Equal("2", second)
        ' A statement without a result set, with the scalar flag left out, answers "".
        Assert.Equal("", SQL_quiry1("UPDATE Customers SET Phone=N'555-02' WHERE CustomerID=1"))
        Assert.Equal("王五 555-02", SQL_quiry1("select CompanyName + ' ' + Phone from Customers", True))
    End Sub

    <Fact>
    Public Sub SqlQuiry1_AnswersFalseOnABadStatement()
        ' With False as the flag, a failing statement answers "false".
        Assert.Equal("false", SQL_quiry1("INSERT INTO NoSuchTable (A) VALUES (1)", False))
        Assert.Equal("", SQL_quiry1("selec 1", True)) ' the scalar's own error is let pass
        Assert.Equal("1", SQL_quiry1("select 1", True))
    End Sub

    <Fact>
    Public Sub LoadTable_ReadsRowsWithTheirTypes()
        SQL_quiry1("INSERT INTO Products (BarCode,UserCode,ProductName,PricePurchase,UnitPrice,UnitsInStock) VALUES (N'690002',N'B2',N'大米',1.5,2.25,7);" & _
                   "INSERT INTO Products (BarCode,UserCode,ProductName,UnitPrice) VALUES (N'690001',N'A1',N'Tea''s',3)")
        ' ORDER BY UserCode puts A1 (inserted second, so ProductID 2) before B2.
        Dim dt As DataTable = loadTable("SELECT  ProductID, BarCode, UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock  FROM Products  ORDER BY UserCode", True)
        Assert.Equal(2, dt.Rows.Count)
        ' The columns left out of the second insert read back as 0D and 0. Money columns come back
        ' as Decimal, and IDs and stock as Integer. The doubled quote in 'Tea''s' is stored as one
        ' quote.
        Assert.Equal(New Object() {2, "690001", "A1", "Tea's", 0D, 3D, 0}, dt.Rows(0).ItemArray)
        Assert.Equal(New Object() {1, "690002", "B2", "大米", 1.5D, 2.25D, 7}, dt.Rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub SqlQuiryImg_BringsTheImageBytesBack()
        ' A 70000 upper bound gives 70001 bytes. Seed 5 makes the content the same on every run.
        Dim picture(70000) As Byte
        Call New Random(5).NextBytes(picture)
        ' The rows are written with a parameterized command on CusConnStr (set by TestRemoteInit),
        ' not through the module, so only SQL_quiryImg's read path is tested.
        Using con As New SqlConnection(CusConnStr), cmd As New SqlCommand("INSERT INTO Products (BarCode, Image) VALUES (N'6901', @img); INSERT INTO Products (BarCode) VALUES (N'6902')", con)
            cmd.Parameters.Add("@img", SqlDbType.Image).Value = picture
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
        Assert.Equal(picture, SQL_quiryImg("SELECT   Image FROM Products Where BarCode=N'6901'"))
        ' Row 6902 has no image, so SQL_quiryImg gives Nothing for the NULL value.
        Assert.Null(SQL_quiryImg("SELECT   Image FROM Products Where BarCode=N'6902'"))
    End Sub
End Class
