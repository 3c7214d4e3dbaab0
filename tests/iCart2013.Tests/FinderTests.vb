Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports iCart2013

''' <summary>
''' The product finder FormTest (FormMain's 查找), its details screen FormTestDetalles and the
''' full-screen FormPhotoViewer, on a fresh ds_shop.sdf in a temp folder with the program's globals
''' set up as FormMain_Load sets them.
''' </summary>
Public Class FinderTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, so the database and any server files never carry
    ''' over between tests, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "finder" & Guid.NewGuid().ToString("N"))
    Private ReadOnly f As New FormTest
    Private Shared ReadOnly Picture As Byte() = MakePicture()

    Public Sub New()
        Directory.CreateDirectory(dir)
        MakeLocalDatabase(Path.Combine(dir, "ds_shop.sdf"))
        ' AppPath, ConLocal and the two flags are program-wide globals that the forms read, so
        ' each test sets them again before the form is shown.
        AppPath = dir
        ConLocal = New SqlCeConnection("Data Source=" + AppPath + "\ds_shop.sdf;Persist Security Info=False;Max Database Size=1500;SSCE:Max Buffer Size=4096")
        LoadingLocalDate = False
        InitDBlocal = True
        ' The four products let one search tell the modes apart: Rice's code equals Green Tea's
        ' whole barcode, and Salt's barcode 690100 is a prefix of the others. The ProductsModify
        ' rows log Rice (PID 3) as type 1 and Black Tea (PID 2) as type 2.
        SQL_quiryLocalSave("INSERT INTO Products (PID, BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (1, N'6901001', N'A01', N'Green Tea', 2.5, 10);" & _
                           "INSERT INTO Products (PID, BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (2, N'6901002', N'A02', N'Black Tea', 3, 20);" & _
                           "INSERT INTO Products (PID, BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (3, N'6902000', N'6901001', N'Rice', 4, 30);" & _
                           "INSERT INTO Products (PID, BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (4, N'690100', N'C1', N'Salt', 1, 5);" & _
                           "INSERT INTO ProductsModify (PID, TYPE) VALUES (3, 1);INSERT INTO ProductsModify (PID, TYPE) VALUES (2, 2)")
        ' Only A01 and A02 get a picture, so Salt (C1) is the product with none.
        SQL_quirySaveImg("A01", Picture)
        SQL_quirySaveImg("A02", Picture)
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
        ' The shared connection is closed before the folder is deleted, so no open handle is left
        ' on ds_shop.sdf.
        ConLocal.Close()
        Directory.Delete(dir, True)
    End Sub


    ''' <summary>Types the text, sets the boxes and presses 查询; gives the grid's rows.</summary>
    Private Function Find(ByVal text As String, Optional ByVal fuzzy As Boolean = False, Optional ByVal pictures As Boolean = False, Optional ByVal barcodeOnly As Boolean = False) As DataView
        f.TextBoxFind.Focus()
        f.TextBoxFind.Text = text
        f.CheckBoxFindMoHu.Checked = fuzzy
        f.CheckBoxFindImg.Checked = pictures
        f.CheckBox1.Checked = barcodeOnly
        ' Pressing the button runs the search. The assertions below show that the form then clears
        ' TextBoxFind and writes the row count to StatusBar1.
        f.ButtonFind.PerformClick()
        Return Rows()
    End Function

    ''' <summary>The rows the grid shows: a local result set's view, the remote table's view, or the view itself.</summary>
    Private Function Rows() As DataView
        ' DataSource is held as Object and read late-bound, so one helper covers all three kinds
        ' of source the grid is given.
        Dim source As Object = f.DataGridProducts.DataSource
        If TypeOf source Is SqlCeResultSet Then Return source.ResultSetView
        If TypeOf source Is DataTable Then Return source.DefaultView
        Return source
    End Function

    Private Shared Function Column(ByVal rows As DataView, ByVal name As String) As String()
        ' Each cell goes through CStr, and a DBNull cell would make CStr throw, so only columns
        ' filled on every row can be read this way.
        Return rows.Cast(Of DataRowView)().Select(Function(r) CStr(r(name))).ToArray()
    End Function

    ''' <summary>A tap on a control, as its Click event would come.</summary>
    Private Shared Sub Tap(ByVal c As Control)
        ' OnClick is protected on Control, so it is reached by reflection. This raises Click on
        ' controls such as a form or a picture box, which have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Find_ExactTakesWholeBarcodeOrCode_FuzzyTakesPartOfAny()
        ' "6901001" is Green Tea's whole barcode and Rice's whole code, so an exact search returns
        ' both. "Tea" and "69010" are only parts of values, so they return nothing.
        Assert.Equal({"Green Tea", "Rice"}, Column(Find("6901001"), "商品"))
        Assert.StartsWith("2 记录 ", f.StatusBar1.Text)
        Assert.Equal("", f.TextBoxFind.Text)
        Assert.Empty(Find("Tea"))
        Assert.Empty(Find("69010"))
        ' Fuzzy matching ignores case, so "tea" finds both teas, and it matches part of any field.
        ' "69010" is in both 690100x barcodes, in Rice's code and in Salt's barcode 690100.
        Assert.Equal({"Green Tea", "Black Tea"}, Column(Find("tea", fuzzy:=True), "商品"))
        Assert.Equal({"Green Tea", "Black Tea", "Rice", "Salt"}, Column(Find("69010", fuzzy:=True), "商品"))
        ' The Image column is selected only when the pictures box is ticked. Row 1 of the "A0"
        ' result is Black Tea, whose stored picture comes back byte for byte.
        Assert.False(Find("A0", fuzzy:=True).Table.Columns.Contains("Image"))
        Assert.Equal(Picture, Find("A0", fuzzy:=True, pictures:=True)(1)("Image"))
    End Sub

    <Fact>
    Public Sub Remote_SearchesTheServerInstead()
        Dim folder As String = Path.Combine(dir, "server")
        ' The server's folder sits inside the test folder, so Dispose removes it too. The port
        ' that Start returns goes into the connection string.
        Dim server As New TdsServer(0, folder)
        Try
            CusConnStr = sql("127.0.0.1," & server.Start() & ",ds_shop")
            ConPublic = New SqlClient.SqlConnection(CusConnStr)
            SQL_quiry1("INSERT INTO Products (BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (N'7001', N'R1', N'Oolong Tea', 5, 1)")
            SQL_quiry1("INSERT INTO Products (BarCode, UserCode, ProductName, UnitPrice, UnitsInStock) VALUES (N'7002', N'R2', N'Flour', 6, 2)")
            f.CheckBoxFindRemote.Checked = True
            ' The local table also holds teas, so finding only Oolong Tea shows the search ran
            ' against the server.
            Assert.Equal({"Oolong Tea"}, Column(Find("tea", fuzzy:=True), "商品"))
            Assert.StartsWith("1 记录 ", f.StatusBar1.Text)
            Assert.Equal({"Flour"}, Column(Find("R2"), "商品"))
        Finally
            ' The globals are reset and the pool is cleared in Finally, so a failed assertion
            ' can't leave later tests with a pooled connection to the stopped server.
            CusConnStr = ""
            ConPublic = Nothing
            SqlClient.SqlConnection.ClearAllPools()
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub BarcodeOnly_SeeksTheIndexOrListsAllInBarcodeOrder()
        ' With barcode only, the whole barcode is sought, and a part such as "69010" finds
        ' nothing. The result uses the table's own column names (ProductName, BarCode) rather than
        ' the grid's Chinese headers.
        Assert.Equal({"Black Tea"}, Column(Find("6901002", barcodeOnly:=True), "ProductName"))
        Assert.StartsWith("1 记录 ", f.StatusBar1.Text)
        Assert.Empty(Find("69010", barcodeOnly:=True))
        ' An empty text lists every product in barcode order, and string order puts 690100 before
        ' 6901001 because it is that barcode's prefix.
        Assert.Equal({"690100", "6901001", "6901002", "6902000"}, Column(Find("", barcodeOnly:=True), "BarCode"))
        Assert.StartsWith("4 记录 ", f.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub NewAndChangedLists_ShowTheProductsLoggedAsType1And2()
        ' MenuItem4 lists the products logged as type 1 (Rice), and MenuItem5 those logged as type
        ' 2 (Black Tea).
        f.MenuItem4.PerformClick()
        Assert.Equal({"Rice"}, Column(Rows(), "商品"))
        f.MenuItem5.PerformClick()
        Assert.Equal({"Black Tea"}, Column(Rows(), "商品"))
        Assert.StartsWith("1 记录 ", f.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub Details_ShowsTheRowAndItsPictureWhichATapShowsFullScreen()
        Dim shown As New List(Of String)
        Dim viewer As String = Nothing
        Dim tapped As Boolean = False
        ' The answerer offers each modal form to this function. Returning True takes the form;
        ' returning False leaves it to be offered again.
        Using New DialogAnswerer(Function(dlg)
                                     Dim v As FormPhotoViewer = TryCast(dlg, FormPhotoViewer)
                                     If v IsNot Nothing Then
                                         viewer = String.Join(" ", v.FormBorderStyle, v.Menu Is Nothing, v.backGroundImage.Size)
                                         ' Recording before the tap captures the viewer as it was
                                         ' shown: no border, no menu and the picture at its own 6
                                         ' by 4 size.
                                         Tap(v)
                                         Return True
                                     End If
                                     Dim d As FormTestDetalles = TryCast(dlg, FormTestDetalles)
                                     If d Is Nothing Then Return False
                                     ' The first time the details form shows a picture, a tap on
                                     ' the picture is posted with BeginInvoke, so it runs after
                                     ' this callback returns. The tapped flag stops a second offer
                                     ' before then from posting another tap.
                                     If d.PictureBox1.Visible And viewer Is Nothing Then
                                         If Not tapped Then d.BeginInvoke(New MethodInvoker(Sub() Tap(d.PictureBox1)))
                                         tapped = True
                                         Return False
                                     End If
                                     ' Once the viewer has been seen, or when there is no picture,
                                     ' the labels and the picture state are recorded and MenuItem1
                                     ' is pressed.
                                     shown.Add(String.Join(" ", d.条码Label1.Text, d.编号Label1.Text, d.商品Label1.Text, d.售价Label1.Text, d.库存Label1.Text, d.PictureBox1.Visible, d.PictureBox1.Image Is Nothing))
                                     d.MenuItem1.PerformClick()
                                     Return True
                                 End Function)
            Find("A02", fuzzy:=True, pictures:=True)
            f.DataGridProducts.CurrentRowIndex = 1
            f.MenuItem2.PerformClick()
            Assert.Equal("None True {Width=6, Height=4}", viewer)
            Assert.Equal("6901002 A02 Black Tea 3 20 True False", shown.Last())
            ' Salt has no picture, so its details show with the box hidden and no image, and no
            ' viewer is opened.
            Find("690100")
            f.MenuItem2.PerformClick()
            Assert.Equal("690100 C1 Salt 1 5 False True", shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Rotate_SwitchesBetweenAngle0And90()
        ' Starting from Angle0 fixes where the toggle begins, because SystemSettings' orientation
        ' is shared by every test.
        SystemSettings.ScreenOrientation = ScreenOrientation.Angle0
        f.MenuItemSco.PerformClick()
        Assert.Equal(ScreenOrientation.Angle90, SystemSettings.ScreenOrientation)
        f.MenuItemSco.PerformClick()
        Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
    End Sub

    <Fact>
    Public Sub Add_Writes100001GeneratedRowsAndShowsThem()
        f.MenuItemAdd.PerformClick()
        Dim v As DataView = Rows()
        ' PIDs 0 to 100000 make 100001 rows. The same count in the table shows the four seeded
        ' products are not left beside the generated ones.
        Assert.Equal(100001, v.Count)
        ' UnitPrice reads as 0.0000, a four-place money value, and both ends of the list have 100
        ' in stock.
        Assert.Equal("0 0 ProductName_0 0.0000 100", String.Join(" ", v(0)("PID"), v(0)("UserCode"), v(0)("ProductName"), v(0)("UnitPrice"), v(0)("UnitsInStock")))
        Assert.Equal("100000 100000 ProductName_100000 100000.0000 100", String.Join(" ", v(100000)("PID"), v(100000)("UserCode"), v(100000)("ProductName"), v(100000)("UnitPrice"), v(100000)("UnitsInStock")))
        Assert.Equal("100001", SQL_quiryLocal("SELECT COUNT(*) FROM Products", True))
        Assert.StartsWith("执行时间:", f.StatusBar1.Text)
        ' When the add has finished, the progress bar is hidden again and the status shows the
        ' elapsed time.
        Assert.False(f.ProgressBarLoadProducts.Visible)
    End Sub

    <Fact>
    Public Sub AddOnWorkerThread_TimerWaitsForItThenListsAll()
        ' MenuItemAdd2 returns before the rows are written, so the test waits, within the limit of
        ' 120 given to WaitUntil, for the status to show a record count.
        f.MenuItemAdd2.PerformClick()
        Assert.True(WaitUntil(Function() f.StatusBar1.Text.Contains("记录"), 120), f.StatusBar1.Text)
        Assert.StartsWith("100001 记录 ", f.StatusBar1.Text)
        Dim v As DataView = Rows()
        Assert.Equal("ProductName_100000", v(100000)("ProductName"))
        ' The refresh timer is off once it has listed the rows.
        Assert.False(f.TimerRefresh.Enabled)
    End Sub
End Class
