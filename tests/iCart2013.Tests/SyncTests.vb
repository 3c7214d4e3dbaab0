Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Collections.Generic
Imports System.Linq
Imports iCart2013

''' <summary>
''' The remote screen FormSync (connect, lists, download, find, upload, settings) and FormSync2, against
''' the SQL Server stand-in started for each test with a fresh data folder holding three products (two
''' with pictures), and a fresh local ds_shop.sdf.
''' </summary>
Public Class SyncTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary folder, named with a 32-digit GUID without dashes, so
    ''' files left by an earlier run never collide with this one; Dispose deletes the whole folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "sync" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run in declaration order, so dir is already set here. The server keeps
    ''' its databases under dir\data, and later tests copy files there to create more databases.
    ''' </summary>
    Private ReadOnly server As New TdsServer(0, Path.Combine(dir, "data"))
    ''' <summary>
    ''' Every connection string uses the port that Start returns, not the 0 given above. Start runs
    ''' before the constructor body, which needs the server for its Remote inserts.
    ''' </summary>
    Private ReadOnly port As Integer = server.Start()
    ''' <summary>
    ''' The same bytes go to two server products, and downloads are compared with them byte for
    ''' byte.
    ''' </summary>
    Private ReadOnly Picture As Byte() = MakePicture()
    Private form As FormSync
    ''' <summary>What the dialogs answered by Answer said, in order.</summary>
    Private ReadOnly said As New List(Of String)

    ''' <summary>
    ''' The order of these steps matters. The local sdf must exist before ConLocal names it, and
    ''' AppPath must be set before the connection strings are built from it. The globals are reset
    ''' because they are shared program state that an earlier test may have changed.
    ''' </summary>
    Public Sub New()
        MakeLocalDatabase(Path.Combine(dir, "ds_shop.sdf"))
        ' As FormMain_Load on the first start: the local database and a new setting.sdf.
        AppPath = dir
        ' ConLocal is created closed here; Local opens it when a query needs it.
        ConLocal = New SqlCeConnection("Data Source=" + AppPath + "\ds_shop.sdf;Persist Security Info=False;Max Database Size=1500;SSCE:Max Buffer Size=4096")
        Call New SqlCeEngine("Data Source =" + AppPath + "\setting.sdf").CreateDatabase()
        ConSetting = New SqlCeConnection("Data Source=" + AppPath + "\setting.sdf;Persist Security Info=False;Max Database Size=100")
        ConSetting.Open()
        ' GetSettings reads the values that the form saves from this Name/Value table, as the
        ' assertions below show.
        Call New SqlCeCommand("CREATE TABLE Config([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY,[Name] [nvarchar](50) NULL,[Value] [nvarchar](250) NULL)", ConSetting).ExecuteNonQuery()
        CusConnStr = "" : ConPublic = Nothing : RemoteOnline = 0
        CusConnectionString1 = "" : CusConnectionString2 = "" : CusConnectionString3 = "" : CusConnectionString4 = ""
        DefaultOrderType = "Orders" : IsMobileDevice = False : sentDates = False : localPtable2 = Nothing
        ' The inserts run in this order so that later tests can address the three products as
        ' ProductID 1 to 3 and expect uploaded new products at 4 and 5.
        Remote("INSERT INTO Products (BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock, Image) VALUES (N'6901001', N'A01', N'绿茶 Green Tea', 1.5, 2.5, 10, @img)", Picture)
        Remote("INSERT INTO Products (BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock, Image) VALUES (N'6902002', N'B02', N'红茶 Black Tea', 2, 3.25, 5, @img)", Picture)
        ' This product gets no Image column, so its picture stays NULL. The download and details
        ' tests check for exactly that.
        Remote("INSERT INTO Products (BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock) VALUES (N'6903003', N'C03', N'大米 Rice', 3, 4, 20)")
        ' Dispose disposes every open form, so the next test gets a new default instance here.
        form = Global.iCart2013.My.MyProject.Forms.FormSync
        form.Show()
        ' Only host and port are typed here; a successful connect appends ",ds_shop" to this text.
        form.ComboBoxServerName.Text = "127.0.0.1," & port
    End Sub


    ''' <summary>Runs a statement on the server's ds_shop; @img is the picture given; answers the first value.</summary>
    Private Function Remote(ByVal sql As String, Optional ByVal img As Byte() = Nothing) As String
        ' Each call opens its own connection as sa and closes it when the Using block ends, so
        ' nothing stays open between calls.
        Using con As New SqlConnection("Data Source=127.0.0.1," & port & ";Initial Catalog=ds_shop;User ID=sa;Password=pw"), cmd As New SqlCommand(sql, con)
            If img IsNot Nothing Then cmd.Parameters.Add("@img", SqlDbType.Image).Value = img
            con.Open()
            ' For an INSERT, ExecuteScalar gives Nothing, which Convert.ToString turns into "".
            ' For a count it gives text such as "4", which is what the assertions compare.
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Opens ConLocal only when it is closed and then leaves it open, both for later calls and for
    ''' the program; Dispose closes it.
    ''' </summary>
    Private Function Local(ByVal sql As String) As String
        If ConLocal.State = ConnectionState.Closed Then ConLocal.Open()
        Return Convert.ToString(New SqlCeCommand(sql, ConLocal).ExecuteScalar())
    End Function

    ''' <summary>Runs a private handler of a form, as its event would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        ' The handler is assumed to take (sender, EventArgs), with the form as sender. A wrong
        ' name makes GetMethod return Nothing, so the call fails at once.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, If(e, EventArgs.Empty)})
    End Sub

    <Fact>
    Public Sub Connect_TestsListsTablesAndSaves()
        form.ButtonTest.PerformClick()
        Assert.EndsWith("成功连接", form.StatusBar1.Text)
        ' A successful connect rewrites the server box to host,port,database; ButtonSaveStr then
        ' stores that text.
        Assert.Equal("127.0.0.1," & port & ",ds_shop", form.ComboBoxServerName.Text)
        Assert.Contains("Products", form.ComboBoxTbName.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        form.ButtonSaveStr.PerformClick()
        Assert.EndsWith("保存设置", form.StatusBar1.Text)
        Assert.Equal("127.0.0.1," & port & ",ds_shop", GetSettings("CusConnectionString"))
        Assert.Equal("ds_shop", GetSettings("DB_name"))
        ' RemoteOnline was reset to 0 in the constructor, so a 1 here comes from the connect and
        ' save.
        Assert.Equal(1, RemoteOnline)
    End Sub

    ''' <summary>Answers each new modal form once when it is the topmost, keeping what it says in said: an InputBox gets the next text and OK, any other form the given step, else it is closed.</summary>
    Private Function Answer(ByVal texts As String(), ByVal other As Func(Of Form, Boolean)) As DialogAnswerer
        ' done keeps a dialog that is still open on the next timer tick from being answered twice.
        ' i counts the texts already typed, across every InputBox that this answerer meets.
        Dim done As New HashSet(Of Form)
        Dim i As Integer = 0
        Return New DialogAnswerer(Function(f)
                                      ' Only the newest visible modal form is answered, so a
                                      ' dialog beneath a newer one waits. Tick passes only visible
                                      ' modal forms, so Last always finds at least f.
                                      If done.Contains(f) OrElse f IsNot Application.OpenForms.Cast(Of Form).Last(Function(x) x.Visible AndAlso x.Modal) Then Return False
                                      done.Add(f)
                                      ' A form that has a private msgbox_text field has that value
                                      ' recorded; for any other form, its title and label texts
                                      ' are recorded.
                                      Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                      said.Add(If(field Is Nothing, DialogAnswerer.TextOf(f), CStr(field.GetValue(f))))
                                      Dim box As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                      ' Only a plain Form, not a subclass, that holds a TextBox is
                                      ' typed into. Once the texts run out, further boxes go to
                                      ' other like any dialog.
                                      If box IsNot Nothing AndAlso f.GetType() Is GetType(Form) AndAlso i < texts.Length Then
                                          box.Text = texts(i) : i += 1
                                          Return DialogAnswerer.Click(f, "OK")
                                      End If
                                      ' When other cannot answer the form, closing it still ends
                                      ' the modal loop, so the test never hangs.
                                      If Not other(f) Then f.Close()
                                      Return True
                                  End Function)
    End Function

    ''' <summary>Answers every message with the given button.</summary>
    Private Function Reply(ByVal button As String) As DialogAnswerer
        ' A dialog without that button makes Click return False, so Answer closes it instead.
        Return Answer({}, Function(f) DialogAnswerer.Click(f, button))
    End Function

    ''' <summary>Connects to the stand-in with 测试 and saves it with 保存, as a user does first.</summary>
    Private Sub Connect()
        form.ButtonTest.PerformClick()
        form.ButtonSaveStr.PerformClick()
    End Sub

    <Fact>
    Public Sub Connect_WrongServerGivesConnectError()
        form.ComboBoxServerName.Text = "127.0.0.1,1"
        form.ButtonTest.PerformClick()
        Assert.EndsWith("连接错误", form.StatusBar1.Text)
        ' After a failed connect, saving stays disabled, so no broken server string can be stored.
        Assert.False(form.ButtonSaveStr.Enabled)
    End Sub

    <Fact>
    Public Sub Presets_AndTypedServerWithPort()
        CusConnectionString2 = "127.0.0.1," & port & ",ds_shop"
        ' Preset index 1 loads CusConnectionString2, and its database name fills the database box.
        form.ComboBoxDefaultConnecting.SelectedIndex = 1
        Assert.Equal({CusConnectionString2, "ds_shop"}, {form.ComboBoxServerName.Text, form.ComboBoxDBname.Text})
        ' Preset 4 asks three questions in turn: the host, the port and the password, answered
        ' from this array. Any other dialog is closed.
        Using Answer({"127.0.0.1", CStr(port), "pw"}, Function(f) False)
            form.ComboBoxDefaultConnecting.SelectedIndex = 4
        End Using
        Assert.Equal("127.0.0.1," & port & ",ds_shop", form.ComboBoxServerName.Text)
        form.ButtonTest.PerformClick()
        Assert.EndsWith("成功连接", form.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub Lists_DatabasesTablesAndATableInTheGrid()
        ' Copying the server's database file as shop2.db makes a second database appear in the
        ' list.
        File.Copy(Path.Combine(dir, "data", "ds_shop.db"), Path.Combine(dir, "data", "shop2.db"))
        form.ButtonTest.PerformClick()
        form.ButtonLoadDNname.PerformClick()
        Assert.Equal({"ds_shop", "shop2", "刷新"}, form.ComboBoxDBname.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        ' Picking the last entry, 刷新, reloads the list. The next assertion checks that the reload
        ' does not add duplicate entries.
        form.ComboBoxDBname.SelectedIndex = 2
        Assert.Equal({"ds_shop", "shop2", "刷新"}, form.ComboBoxDBname.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        ' Choosing a table switches to tab 1 and shows all three server rows in the grid.
        form.ComboBoxTbName.SelectedItem = "Products"
        Assert.Equal(1, form.TabControl1.SelectedIndex)
        Assert.Equal(3, DirectCast(form.DataGridViewSQLResult.DataSource, DataTable).Rows.Count)
        Assert.Equal("大米 Rice", form.DataGridViewSQLResult(2, 3))
    End Sub

    <Fact>
    Public Sub Links_DdnsPortConnectionStringAndSavingStrings2To4()
        ' The DDNS look-up through the web stand-in, as http_proxy makes it for a started program.
        Dim web As New WebServer(0, dir)
        ' The web server serves files from dir; this file maps the name shop to 127.0.0.1.
        File.WriteAllText(Path.Combine(dir, "ddns.txt"), "shop=127.0.0.1")
        Dim oldProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' The program's HTTP look-up goes through the default proxy, which now points at the local
        ' web server. The Finally block puts the old proxy back for later tests.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & web.Start())
        Try
            form.ComboBoxServerName.Text = "shop," & port
            ' On a plain host,port, the first click adds the ddns: prefix, and connecting then
            ' resolves the name through the web server. After that connect, a second click gives
            ' back shop,port,ds_shop.
            Raise(form, "LinkLabel1_Click")
            Assert.Equal("ddns:shop," & port, form.ComboBoxServerName.Text)
            form.ButtonTest.PerformClick()
            Assert.EndsWith("成功连接", form.StatusBar1.Text)
        Finally
            Net.WebRequest.DefaultWebProxy = oldProxy
            web.Stop()
        End Try
        Raise(form, "LinkLabel1_Click")
        Assert.Equal("shop," & port & ",ds_shop", form.ComboBoxServerName.Text)
        form.ComboBoxServerName.Text = "127.0.0.1"
        ' A bare host gets ",1200" appended as its port.
        Raise(form, "LinkLabel2_Click")
        Assert.Equal("127.0.0.1,1200", form.ComboBoxServerName.Text)
        Using Reply("OK")
            ' The menu shows the full connection string in a message. Reply closes it, and said
            ' keeps its text, which places \sqlexpress between the host and the port.
            form.MenuItemConStr.PerformClick()
        End Using
        Assert.StartsWith("Data Source=127.0.0.1\sqlexpress," & port & ";Initial Catalog=ds_shop;", said.Single())
        ' The three menu items store the current server text as strings 2, 3 and 4, both in the
        ' settings and in the globals.
        form.ComboBoxServerName.Text = "host2" : form.MenuItem14.PerformClick()
        form.ComboBoxServerName.Text = "host3" : form.MenuItem16.PerformClick()
        form.ComboBoxServerName.Text = "host4" : form.MenuItem18.PerformClick()
        Assert.Equal({"host2", "host3", "host4"}, {GetSettings("CusConnectionString2"), GetSettings("CusConnectionString3"), GetSettings("CusConnectionString4")})
        Assert.Equal({"host2", "host3", "host4"}, {CusConnectionString2, CusConnectionString3, CusConnectionString4})
    End Sub

    ''' <summary>Waits for the download's closing question, says Yes and closes the screen it leads to; answers that screen's type.</summary>
    Private Function FinishDownload() As String
        Dim screen As String = Nothing
        Using Answer({}, Function(f)
                             ' Answer adds each dialog's text before calling this function, so a
                             ' Count of 1 means the first dialog, the closing question. Every
                             ' later modal form is the screen that the question leads to.
                             If said.Count = 1 Then Return DialogAnswerer.Click(f, "Yes")
                             screen = f.GetType().Name
                             f.Close()
                             Return True
                         End Function)
            ' The wait pumps messages so the worker can report back and the timer can tick. If it
            ' fails, the status bar text explains why.
            Assert.True(WaitUntil(Function() screen IsNot Nothing, 30), form.StatusBar1.Text)
            Assert.Equal("更新完成,按确定进入点货界面", said(0))
        End Using
        Return screen
    End Function

    ''' <summary>Runs the step with the culture of the program's threads set to the given one (es-ES writes 2,5).</summary>
    Private Shared Sub InCulture(ByVal name As String, ByVal steps As Action)
        Dim old As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The default culture covers threads started later, such as the download worker, and the
        ' line below sets the culture of the current UI thread. Under es-ES, 2.5 is written as
        ' "2,5", so prices must not pass through culture-formatted text.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo(name)
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        Try
            steps()
        Finally
            ' Setting the default to Nothing returns new threads to the system culture.
            Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
            Threading.Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("es-ES")>
    Public Sub Download_BringsProductsAndImagesThenGoesToOrderScreen(ByVal culture As String)
        Connect()
        InCulture(culture, Sub()
                               form.ButtonUpdateRecord.PerformClick()
                               ' Nothing may replace the grid's rows while the worker reads them.
                               Assert.False(form.TabControl1.Enabled)
                               Assert.Equal("FormOrderPIC", FinishDownload())
                           End Sub)
        ' The tabs are enabled again once the download has finished and its screen is closed.
        Assert.True(form.TabControl1.Enabled)
        Assert.Equal("3", Local("SELECT count(*) FROM Products"))
        ' The prices read back as 1.5 and 2.5 under both cultures, so they were not stored from
        ' text written as "2,5".
        Assert.Equal("1 6901001 A01 绿茶 Green Tea 1.5 2.5 10", Local("SELECT PID || ' ' || BarCode || ' ' || UserCode || ' ' || ProductName || ' ' || PricePurchase || ' ' || UnitPrice || ' ' || UnitsInStock FROM Products WHERE PID = 1"))
        Assert.Equal(Picture, New SqlCeCommand("SELECT Image FROM Products WHERE UserCode = 'B02'", ConLocal).ExecuteScalar())
        ' The server's NULL picture stays NULL locally; it is not turned into an empty array.
        Assert.Equal("0", Local("SELECT count(*) FROM Products WHERE Image IS NOT NULL AND UserCode = 'C03'"))
    End Sub

    <Fact>
    Public Sub Download_OnTheHandheldFromSettingsTabGoesToStockCounting()
        ' On a handheld with PanHuo as the order type, the download from the settings tab leads to
        ' FormStock, not FormOrderPIC.
        IsMobileDevice = True
        DefaultOrderType = "PanHuo"
        form.TabControl1.SelectedIndex = 2
        ' This string gives only host and port, with no database name.
        form.Set_TextBoxConStr1.Text = "127.0.0.1," & port
        form.Set_ButtonConStr1.PerformClick()
        Assert.Equal("FormStock", FinishDownload())
        Assert.Equal("3", Local("SELECT count(*) FROM Products"))
        Assert.Equal("2", Local("SELECT count(*) FROM Products WHERE Image IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub Find_ShowsRowsAndPictureAndDetailsStepThrough()
        form.ButtonTest.PerformClick()
        form.TabControl1.SelectedIndex = 1
        form.TextBoxFind.Text = "Tea"
        ' OnKeyUp with Enter runs the search as if the user pressed the key. "Tea" matches two of
        ' the three products.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TextBoxFind, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal(2, DirectCast(form.DataGridViewSQLResult.DataSource, DataTable).Rows.Count)
        Assert.True(form.PictureBoxRemote.Visible)
        Assert.NotNull(form.PictureBoxRemote.Image)
        Dim seen As New List(Of String)
        Using Answer({}, Function(f)
                             Dim d As FormProductDetalis = DirectCast(f, FormProductDetalis)
                             seen.Add(d.LabelP1.Text)
                             d.ButtonNext.PerformClick() : seen.Add(d.LabelP1.Text)
                             d.ButtonPre.PerformClick() : seen.Add(d.LabelP1.Text)
                             f.Close()
                             Return True
                         End Function)
            ' The double-click opens the details as a modal form, and the callback steps through
            ' it while it is open.
            Raise(form, "DataGridViewSQLResult_DoubleClick")
        End Using
        Assert.Equal({"绿茶 Green Tea", "红茶 Black Tea", "绿茶 Green Tea"}, seen)
        ' MenuItem6 lists all three products, so the next details form can step past the last row.
        form.MenuItem6.PerformClick()
        Assert.Equal(3, DirectCast(form.DataGridViewSQLResult.DataSource, DataTable).Rows.Count)
        ' Past either end the details stay on the first or the last row; a row without a picture shows none.
        seen.Clear()
        Using Answer({}, Function(f)
                             Dim d As FormProductDetalis = DirectCast(f, FormProductDetalis)
                             Try
                                 ' The details form starts on the first row. Pre stays on Green
                                 ' Tea, and Next moves to Black Tea.
                                 d.ButtonPre.PerformClick() : d.ButtonNext.PerformClick() : seen.Add(d.LabelP1.Text)
                                 ' Rice is the last row and has no picture, so the image is
                                 ' Nothing and "True" is appended.
                                 d.ButtonNext.PerformClick() : seen.Add(d.LabelP1.Text & " " & (d.PictureBoxRemote.Image Is Nothing))
                                 ' Next stays on the last row, and Pre goes back to Black Tea.
                                 d.ButtonNext.PerformClick() : d.ButtonPre.PerformClick() : seen.Add(d.LabelP1.Text)
                             Finally
                                 ' Closing in Finally ends the modal loop even when a click
                                 ' throws, so the double-click returns.
                                 f.Close()
                             End Try
                             Return True
                         End Function)
            Raise(form, "DataGridViewSQLResult_DoubleClick")
        End Using
        Assert.Equal({"红茶 Black Tea", "大米 Rice True", "红茶 Black Tea"}, seen)
    End Sub

    <Fact>
    Public Sub Find_NothingFoundOffersTheLocalSearch()
        form.ButtonTest.PerformClick()
        form.TabControl1.SelectedIndex = 1
        form.TextBoxFind.Text = "nothing like it"
        Dim local As Form = Nothing
        Using Answer({}, Function(f)
                             If TypeOf f Is FormOrderPIC Then local = f : f.Close() : Return True
                             ' The question asks whether to search locally. Yes opens
                             ' FormOrderPIC, which the callback above records and closes.
                             Return DialogAnswerer.Click(f, "Yes")
                         End Function)
            form.ButtonFind.PerformClick()
            Assert.Equal("尝试在本地查找商品吗?", said(0))
        End Using
        Assert.NotNull(local)
    End Sub

    ''' <summary>Local changes: PID 1 (the server's first product) changed, PID 50 and 51 new.</summary>
    Private Sub ChangeLocally(ByVal secondNewPrice As String)
        ' The batch goes as one string of statements separated by semicolons. TYPE 1 marks PID 50
        ' and 51 as new and TYPE 2 marks PID 1 as changed, which gives the counts "新建商品 2 笔,修改商品 1
        ' 笔". secondNewPrice is spliced in as text, so "NULL" gives Sugar a NULL price.
        SQL_quiryLocalSave("INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock) VALUES (1, N'6901001', N'A01', N'Green Tea 2', 1.75, 2.75, 10);" & _
                           "INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock) VALUES (50, N'6905005', N'E05', N'Salt', 0.5, 1, 4);" & _
                           "INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock) VALUES (51, N'6905006', N'E06', N'Sugar', 0.5, " & secondNewPrice & ", 4);" & _
                           "INSERT INTO ProductsModify (PID, TYPE) VALUES (1, 2);INSERT INTO ProductsModify (PID, TYPE) VALUES (50, 1);INSERT INTO ProductsModify (PID, TYPE) VALUES (51, 1)")
    End Sub

    Private Function ServerProduct(ByVal id As Integer) As String
        ' The result is the name and price as text, such as "Salt 1" or "Green Tea 2 2.75", as the
        ' tests expect.
        Return Remote("SELECT ProductName + ' ' + CAST(UnitPrice AS nvarchar) FROM Products WHERE ProductID = " & id)
    End Function

    <Theory>
    <InlineData("en-US")>
    <InlineData("es-ES")>
    Public Sub Upload_SendsNewAndChangedProductsAndLogsIt(ByVal culture As String)
        ChangeLocally("1.5")
        form.TabControl1.SelectedIndex = 3
        ' Opening tab 3 counts the marked rows.
        Assert.Equal("新建商品 2 笔,修改商品 1 笔", form.TextBoxAddModi.Text)
        Using Reply("OK")
            InCulture(culture, AddressOf form.ButtonSentDates.PerformClick)
            Assert.Equal("完成", said.Single())
        End Using
        ' The changed product keeps ProductID 1, and the two new ones follow the server's three as
        ' 4 and 5.
        Assert.Equal({"Green Tea 2 2.75", "Salt 1", "Sugar 1.5"}, {ServerProduct(1), ServerProduct(4), ServerProduct(5)})
        Assert.Equal("0", Local("SELECT count(*) FROM ProductsModify"))
        ' A successful upload writes its counts to the server's log.
        Assert.Contains("PDA上传:新建商品 2 笔,修改商品 1 笔", Remote("SELECT Employye FROM Sys_log_All"))
        ' The marks are cleared, so the counts fall to zero.
        Assert.Equal("新建商品 0 笔,修改商品 0 笔", form.TextBoxAddModi.Text)
    End Sub

    <Fact>
    Public Sub Upload_StopsAtARefusedRowAndKeepsItsChanges()
        ' Sugar's NULL price is refused by the server.
        ChangeLocally("NULL")
        form.TabControl1.SelectedIndex = 3
        Using Reply("OK")
            form.ButtonSentDates.PerformClick()
            Assert.Equal("出现错误", said.Single())
        End Using
        ' Only Sugar's new mark and PID 1's change mark remain. Salt arrived, which brings the
        ' server to 4 products, and its mark was removed. No log row is written.
        Assert.Equal("1 2|51 1", Local("SELECT group_concat(PID || ' ' || TYPE, '|') FROM ProductsModify"))
        Assert.Equal("4", Remote("SELECT count(*) FROM Products"))
        Assert.Equal("0", Remote("SELECT count(*) FROM Sys_log_All"))
    End Sub

    <Fact>
    Public Sub Upload_TheCartSendsUnsentChangesFirst()
        ChangeLocally("1.5")
        ' FormSync is closed so that only the cart works with the server.
        form.Close()
        DefaultOrderType = "PanHuo"
        CusConnectionString1 = "127.0.0.1," & port & ",ds_shop"
        TestRemoteInit()
        Dim cart As FormCart = Global.iCart2013.My.MyProject.Forms.FormCart
        cart.Show()
        ' The cart enables its send button only after its start-up, so the test waits for it.
        Assert.True(WaitUntil(Function() cart.ButtonSent.Enabled))
        ' Each message gets OK if it has one, otherwise No.
        Using Answer({}, Function(f) DialogAnswerer.Click(f, "OK") OrElse DialogAnswerer.Click(f, "No"))
            cart.ButtonSent.PerformClick()
        End Using
        ' The cart asks first to send the new and changed data, and that upload then reports 完成.
        Assert.Equal({"请先发送新添/修改的数据", "完成"}, said.Take(2).ToArray())
        Assert.Equal({"Green Tea 2 2.75", "Sugar 1.5"}, {ServerProduct(1), ServerProduct(5)})
        Assert.Equal("0", Local("SELECT count(*) FROM ProductsModify"))
    End Sub

    <Fact>
    Public Sub Settings_SavedAndReadBackByTheNextStart()
        CusConnectionString2Txt = "连接二"
        ' SetSettings answers "ok" on success.
        Assert.Equal("ok", SetSettings("CusConnectionString2Txt", "连接二"))
        form.TabControl1.SelectedIndex = 2
        ' The settings tab shows the folder that AppPath was set to in the constructor.
        Assert.Equal(dir, form.Set_TextBoxAppPath.Text)
        form.Set_DefaultOrderTypeComboBox1.SelectedIndex = 2
        form.Set_TextBoxConStr1.Text = "127.0.0.1," & port & ",ds_shop"
        form.Set_TextBoxConStr4.Text = "127.0.0.1,1,ds_shop"
        form.Set_ConStr_TextBox4.Text = "备用"
        form.ComboBoxFontSize.Text = "14"
        form.CheckBox1.Checked = False
        form.CheckBoxrRemoteStockFiter.Checked = True
        ' Saving returns to tab 0, and preset 3 now shows the label of string 4.
        form.Set_ButtonSave.PerformClick()
        Assert.Equal(0, form.TabControl1.SelectedIndex)
        Assert.Equal("备用", form.ComboBoxDefaultConnecting.Items(3))
        ' Each global is set to a value other than the saved one, so the assertion below can only
        ' pass if loadPLocal reads the settings back.
        DefaultOrderType = "Orders" : CusConnectionString1 = "" : CusConnectionString4Txt = "" : FontSize = 11 : InitDBlocal = True : remoteStockFiter = False
        Dim start As New FormMain
        ' loadPLocal is run directly on a FormMain that is never shown, so the form's Load does
        ' not run.
        start.GetType().GetMethod("loadPLocal", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(start, Nothing)
        Assert.Equal({"PanHuo", "127.0.0.1," & port & ",ds_shop", "备用", "14", "False", "True"}, {DefaultOrderType, CusConnectionString1, CusConnectionString4Txt, CStr(FontSize), CStr(InitDBlocal), CStr(remoteStockFiter)})
        form.TabControl1.SelectedIndex = 2
        Using Reply("OK")
            ' String 1 reaches the server and gives 成功连接. String 4 uses port 1 and gives the
            ' message asking to check the remote host.
            form.Set_ConStr_ButtonOK1.PerformClick()
            form.Set_ConStr_ButtonOK4.PerformClick()
            Assert.Equal({"成功连接.", "请检查远端主机是否连线" & vbCrLf & "或者PDA是否有联网."}, said.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ChoosesTheLocalDatabaseFile()
        Dim chosen As String = Path.Combine(dir, "other.sdf")
        File.Copy(Path.Combine(dir, "ds_shop.sdf"), chosen)
        form.TabControl1.SelectedIndex = 2
        ' The dialog opens in the test's folder, not in the one Mono remembers, which may be gone.
        form.OpenFileDialog1.InitialDirectory = dir
        Using Answer({}, Function(f)
                             ' The dialog whose ComboBox shows "OpenFileDialog1" is taken as the
                             ' file dialog: the full path is typed into it and Open is clicked.
                             ' Any other dialog gets OK.
                             Dim name As ComboBox = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Text = "OpenFileDialog1")
                             If name Is Nothing Then Return DialogAnswerer.Click(f, "OK")
                             name.Text = chosen
                             Return DialogAnswerer.Click(f, "Open")
                         End Function)
            form.Button1.PerformClick()
        End Using
        Assert.Equal("连接成功", said.Last())
        ' Choosing a file leaves AppPath unchanged and changes only DBPath and its saved setting.
        Assert.Equal({dir, chosen, chosen}, {form.Set_TextBoxAppPath.Text, DBPath, GetSettings("DBPath")})
    End Sub

    <Fact>
    Public Sub DataCheck_CountsTheServersProducts()
        Connect()
        form.MenuItem7.PerformClick()
        Dim check As FormSync2 = Global.iCart2013.My.MyProject.Forms.FormSync2
        ' The check runs in the background, so the test waits for the label instead of returning
        ' right away.
        check.ButtonSync.PerformClick()
        Assert.True(WaitUntil(Function() check.LabelInfo.Text = "您的数据已经是最新！"), check.LabelInfo.Text)
        ' The check counts the three products on the server.
        Assert.Equal(3, check.UpdateProductMax)
    End Sub

    <Fact>
    Public Sub DataCheck_StopButtonStopsIt()
        Connect()
        form.MenuItem7.PerformClick()
        Dim check As FormSync2 = Global.iCart2013.My.MyProject.Forms.FormSync2
        ' The user taps 停止 as soon as the server's products show.
        AddHandler check.DataGridViewRemoteP.DataSourceChanged, Sub() check.BeginInvoke(New Action(AddressOf check.ButtonSync.PerformClick))
        ' Reply must still be running while the interruption message is shown.
        Using Reply("OK")
            check.ButtonSync.PerformClick()
        End Using
        Assert.Equal("同步被中断", said.Single())
        ' The button text returns to 同步数据 after the stop.
        Assert.Equal("同步数据", check.ButtonSync.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are disposed first, so no timer or handler uses a connection or global after the
        ' server stops.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ConPublic = Nothing
        CusConnStr = ""
        ' Pooled SqlClient connections are released before the server stops.
        SqlConnection.ClearAllPools()
        server.Stop()
        ' The local files are closed before the folder is deleted, so nothing holds them open.
        ConLocal.Close()
        ConSetting.Close()
        Directory.Delete(dir, True)
    End Sub
End Class
