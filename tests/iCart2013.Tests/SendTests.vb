Imports System.IO
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Linq
Imports System.Reflection
Imports iCart2013

''' <summary>
''' FormCart's 发送 (sale, purchase, stock count) with the employee and customer dialogs, against the
''' SQL Server stand-in started for each test (two employees, three customers) and a fresh ds_shop.sdf
''' holding three cart lines of order 1. FormCart and the dialogs are the program's own instances.
''' </summary>
Public Class SendTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder per test holds the local ds_shop.sdf and, in its "server" subfolder, the
    ''' server's data.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "send" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Port 0 lets the server choose a free port. Start is called in the constructor, where the
    ''' port goes into the connection string.
    ''' </summary>
    Private ReadOnly server As New TdsServer(0, Path.Combine(dir, "server"))
    ''' <summary>
    ''' Collects the text of each message box that Answer handles, in the order they appear. The
    ''' tests compare the whole list.
    ''' </summary>
    Private ReadOnly messages As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' The program reads this new local database because AppPath points at the same folder on
        ' the next line, and ConLocal opens the file there.
        MakeLocalDatabase(Path.Combine(dir, "ds_shop.sdf"))
        AppPath = dir
        ConLocal = New SqlCeConnection("Data Source=" + AppPath + "\ds_shop.sdf")
        ConSetting = Nothing
        OID = 0
        DefaultOrderType = "Orders"
        ' The server starts here, and its bound port goes straight into the host,port,database
        ' string.
        CusConnectionString1 = "127.0.0.1," & server.Start() & ",ds_shop"
        ConPublic = Nothing
        TestRemoteInit()
        ' On empty tables, identities follow insertion order: alice is employee 1 and bob is
        ' employee 2, and customers are 1 to 3. Tea Garden gets no address, which the search test
        ' reads back as empty.
        ServerRows("INSERT INTO Config (UserID) VALUES (N'alice');INSERT INTO Config (UserID) VALUES (N'bob');" & _
                   "INSERT INTO Customers (CompanyName, Phone, [Address]) VALUES (N'Dragon Tea House', N'021-5551234', N'Main St 1');" & _
                   "INSERT INTO Customers (CompanyName, Phone, [Address]) VALUES (N'Golden Rice', N'010-8880000', N'Park Rd 2');" & _
                   "INSERT INTO Customers (CompanyName, Phone) VALUES (N'Tea Garden', N'0755-123')")
        ' The three lines add up to 2×2.5 + 1×4 + 3×10 = 5 + 4 + 30 = 39, the SubTotal the send
        ' tests expect.
        FormOrderPIC.AddOrderLine(1, "6901001", "A01", "Green Tea", 2.5D, 2)
        FormOrderPIC.AddOrderLine(2, "6902002", "B02", "Rice", 4D, 1)
        FormOrderPIC.AddOrderLine(3, "6903003", "C03", "Soy Sauce", 10D, 3)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono's X11 focus is one for all threads: a window of this test's thread left alive would
        ' hang the next test that focuses a control on another thread.
        With Global.iCart2013.My.MyProject.Forms
            ' Setting a My.Forms entry to Nothing disposes that instance, so the next test gets
            ' new forms.
            .FormCart = Nothing
            .FormRemoteSelectEmploye = Nothing
            .FormRemoteSelectCustomer = Nothing
            .FormSync = Nothing
        End With
        ConPublic = Nothing
        CusConnStr = ""
        CusConnectionString1 = ""
        SqlConnection.ClearAllPools()
        server.Stop()
        ' The local connection is closed before the folder is deleted, because an open connection
        ' keeps the .sdf file in use.
        ConLocal.Close()
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>Runs the statements on the server and gives the rows read, their values joined by spaces.</summary>
    Private Shared Function ServerRows(ByVal sql As String) As String()
        Dim rows As New List(Of String)
        Using con As New SqlConnection(CusConnStr), cmd As New SqlCommand(sql, con)
            con.Open()
            Using r As SqlDataReader = cmd.ExecuteReader()
                Do While r.Read()
                    Dim values(r.FieldCount - 1) As String
                    For i As Integer = 0 To r.FieldCount - 1
                        ' Strings stay as they are. Anything else goes through Decimal and "0.##"
                        ' in the invariant culture, so 2.5000 becomes "2.5", 39.00 becomes "39"
                        ' and ID 2 becomes "2". Integer and money columns can then be compared as
                        ' short text.
                        values(i) = If(TypeOf r(i) Is String, CStr(r(i)), Convert.ToDecimal(r(i)).ToString("0.##", CultureInfo.InvariantCulture))
                    Next
                    rows.Add(String.Join(" ", values))
                Loop
            End Using
        End Using
        Return rows.ToArray()
    End Function

    Private Shared Function LocalLines() As String
        ' Counts the local cart lines: "3" means the cart was kept, "0" that it was emptied.
        Return Convert.ToString(New SqlCeCommand("SELECT count(*) FROM OrderDetails", ConLocal).ExecuteScalar())
    End Function

    ''' <summary>The cart as FormMain opens it, once it shows the server's status.</summary>
    Private Shared Function OpenCart() As FormCart
        Dim cart As FormCart = Global.iCart2013.My.MyProject.Forms.FormCart
        cart.Show()
        ' The status bar gets its text once the form has checked the server, so the tests start
        ' only after the remote status is known.
        Assert.True(WaitUntil(Function() cart.StatusBar1.Text <> ""))
        Return cart
    End Function

    ''' <summary>A tap on the control, as the device raises Click.</summary>
    Private Shared Sub Tap(ByVal c As Control)
        ' Invokes Control's protected OnClick by reflection to raise Click. This works on the
        ' DataGrid and the LinkLabel, which have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Answers each dialog once, the top one first, as a user: the employee and customer dialogs by
    ''' the given steps (run from the dialog's own loop: a message box they open needs the timer free),
    ''' a message box (its text kept in messages) by the first of the given buttons it has, FormSync
    ''' by closing it once its upload said 完成.
    ''' </summary>
    Private Function Answer(ByVal employee As Action(Of FormRemoteSelectEmploye), ByVal customer As Action(Of FormRemoteSelectCustomer), ByVal ParamArray buttons As String()) As DialogAnswerer
        ' Holds the forms already answered. Hidden forms are pruned on each call, so a dialog that
        ' is shown again gets answered again.
        Dim done As New HashSet(Of Form)
        Return New DialogAnswerer(Function(f)
                                      done.RemoveWhere(Function(x) Not x.Visible)
                                      ' Acts only on the topmost visible modal form, and only once
                                      ' while it stays visible. Otherwise the callback returns
                                      ' False without touching the form.
                                      If f IsNot Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible AndAlso x.Modal) OrElse Not done.Add(f) Then Return False
                                      If TypeOf f Is FormRemoteSelectEmploye Then
                                          ' BeginInvoke queues the steps on the dialog's message
                                          ' loop and returns at once.
                                          f.BeginInvoke(employee, f)
                                      ElseIf TypeOf f Is FormRemoteSelectCustomer Then
                                          f.BeginInvoke(customer, f)
                                      Else
                                          ' A form with a private msgbox_text field is treated as
                                          ' a message box, and its text is recorded before any
                                          ' click.
                                          Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                          If text IsNot Nothing Then
                                              messages.Add(CStr(text.GetValue(f)))
                                              ' Any stops at the first listed button the box has.
                                              ' With "OK", "Yes", an information box gets OK and a
                                              ' question gets Yes. The callback returns True only
                                              ' if a click happened.
                                              Return buttons.Any(Function(b) DialogAnswerer.Click(f, b))
                                          End If
                                          ' Any other form (FormSync) is dropped from done, so it
                                          ' is checked again on later calls. It is closed once the
                                          ' last recorded message is "完成".
                                          done.Remove(f)
                                          If messages.LastOrDefault() <> "完成" Then Return False
                                          f.Close()
                                      End If
                                      Return True
                                  End Function)
    End Function

    Private Shared Sub Ok(ByVal f As FormRemoteSelectEmploye)
        f.MenuItem1.PerformClick()
    End Sub

    Private Shared Sub Bob(ByVal f As FormRemoteSelectEmploye)
        ' Value 2 picks bob, Config's second row. The leading space is kept, and the purchase test
        ' checks it with EndsWith(" weekly").
        f.ComboBox1.SelectedValue = 2
        f.TextBoxRemark.Text = " weekly"
        f.MenuItem1.PerformClick()
    End Sub

    <Fact>
    Public Sub Sale_ToACustomerFoundByPartOfThePhoneSendsOrderAndLinesThenEmptiesTheCart()
        Dim cart As FormCart = OpenCart()
        Assert.Equal("远端主机在线", cart.StatusBar1.Text)
        ' An older order takes OrderID 1 on the server, so the sent order must become 2 even
        ' though the local cart holds order 1.
        ServerRows("INSERT INTO Orders (Remark) VALUES (N'older')")
        Using Answer(AddressOf Bob, Sub(c)
                                        ' "5551" appears only in Dragon Tea House's phone, so the
                                        ' search leaves one row, and tapping it picks customer 1.
                                        c.TextBoxFind.Text = "5551"
                                        c.ButtonFind.PerformClick()
                                        Tap(c.DataGrid1)
                                        c.MenuItem1.PerformClick()
                                    End Sub, "OK", "Yes")
            ' "OK" dismisses the completion message, and "Yes" answers the question about emptying
            ' the cart.
            cart.ButtonSent.PerformClick()
        End Using
        ' Customer 1, bob as employee 2, and 39 as the sum of the cart's lines.
        Assert.Equal({"1 2 39"}, ServerRows("SELECT CustomerID, EmployeeID, SubTotal FROM Orders WHERE OrderID = 2"))
        Assert.StartsWith("销售 PDA", ServerRows("SELECT Remark FROM Orders WHERE OrderID = 2")(0))
        ' Every line lands under the new order 2 with its quantity and price, for example 3 at 10.
        Assert.Equal({"2 1 2 2.5", "2 2 1 4", "2 3 3 10"}, ServerRows("SELECT OrderID, ProductID, Quantity, UnitPrice FROM [Order Details] ORDER BY ID"))
        Assert.Equal({"生成远端销售单完成" & vbCrLf & vbCrLf & "单据编号: 2", "清空购物车吗?"}, messages)
        ' The Yes emptied the local cart.
        Assert.Equal("0", LocalLines())
    End Sub

    <Theory>
    <InlineData("Pucharse", "进货 PDA  ", "生成远端进货单完成")>
    <InlineData("PanHuo", "盘点 PDA-", "生成远端盘点单完成")>
    Public Sub PurchaseAndStockCount_SendPurchaseAndLinesForTheEmployeeChosenByTheLink(ByVal type As String, ByVal remark As String, ByVal done As String)
        Dim cart As FormCart = OpenCart()
        ' Tapping the link opens the employee dialog before any send. No customer step is given
        ' because that dialog is not expected.
        Using Answer(AddressOf Bob, Nothing)
            Tap(cart.LinkLabel1)
        End Using
        Assert.Equal("bob", cart.LinkLabel1.Text)
        If type = "PanHuo" Then cart.MenuItemPanhuo.PerformClick() Else cart.MenuItemPucharse.PerformClick()
        ServerRows("INSERT INTO Purchase (Remark) VALUES (N'older')")
        ' Records what the employee dialog shows during the send, proving the link's choice, 2,
        ' carries over.
        Dim kept As Object = Nothing
        Using Answer(Sub(f)
                         kept = f.ComboBox1.SelectedValue
                         f.TextBoxRemark.Text = " weekly"
                         Ok(f)
                     End Sub, Nothing, "OK", "No")
            cart.ButtonSent.PerformClick()
        End Using
        Assert.Equal(2, kept)
        ' Splitting into at most three parts keeps any spaces inside the remark in the third part.
        Dim header As String() = ServerRows("SELECT EmployeeID, SubTotal, Remark FROM Purchase WHERE OrderID = 2")(0).Split({" "c}, 3)
        Assert.Equal({"2", "39"}, header.Take(2))
        Assert.StartsWith(remark, header(2))
        Assert.EndsWith(" weekly", header(2))
        Assert.Equal({"2 1 2 2.5", "2 2 1 4", "2 3 3 10"}, ServerRows("SELECT OrderID, ProductID, Quantity, UnitPrice FROM [Purchase Details] ORDER BY ID"))
        Assert.Equal({done & vbCrLf & vbCrLf & "单据编号: 2", "清空购物车吗?"}, messages)
        Assert.Equal("3", LocalLines())
    End Sub

    <Fact>
    Public Sub Send_UploadsUnsentProductChangesFirstThenStillSendsEveryCartLine()
        ' Product 9 is added locally with a ProductsModify row of TYPE 1, so the send must upload
        ' it before the order.
        SQL_quiryLocalSave("INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock) VALUES (9, N'6909009', N'I09', N'Salt', 0.5, 1, 4);INSERT INTO ProductsModify (PID, TYPE) VALUES (9, 1)")
        Dim cart As FormCart = OpenCart()
        cart.MenuItemPucharse.PerformClick()
        ' Answer closes FormSync once its upload reports "完成". Then the purchase itself goes out.
        Using Answer(AddressOf Ok, Nothing, "OK", "No")
            cart.ButtonSent.PerformClick()
        End Using
        Assert.Equal({"请先发送新添/修改的数据", "完成"}, messages.Take(2))
        Assert.Equal({"Salt"}, ServerRows("SELECT ProductName FROM Products"))
        ' OrderID is 1 here because no earlier purchase exists on the server.
        Assert.Equal({"1 1 2 2.5", "1 2 1 4", "1 3 3 10"}, ServerRows("SELECT OrderID, ProductID, Quantity, UnitPrice FROM [Purchase Details] ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub Send_CancellingTheEmployeeOrTheCustomerSendsNothing()
        Dim cart As FormCart = OpenCart()
        ' For each type, the employee dialog is cancelled (MenuItem2). Each attempt still asks
        ' about emptying the cart, and "No" keeps it.
        For Each type As MenuItem In {cart.MenuItemOrder, cart.MenuItemPucharse, cart.MenuItemPanhuo}
            type.PerformClick()
            Using Answer(Sub(f) f.MenuItem2.PerformClick(), Sub(c) c.MenuItem1.PerformClick(), "OK", "No")
                cart.ButtonSent.PerformClick()
            End Using
        Next
        ' Sale mode with the employee confirmed but the customer dialog cancelled.
        cart.MenuItemOrder.PerformClick()
        Using Answer(AddressOf Ok, Sub(c) c.MenuItem2.PerformClick(), "OK", "No")
            cart.ButtonSent.PerformClick()
        End Using
        Assert.Equal({"0 0"}, ServerRows("SELECT (SELECT count(*) FROM Orders), (SELECT count(*) FROM Purchase)"))
        ' Four attempts produce four questions about emptying the cart and no completion message.
        Assert.Equal(Enumerable.Repeat("清空购物车吗?", 4), messages)
        Assert.Equal("3", LocalLines())
    End Sub

    <Fact>
    Public Sub CustomerSearch_ListsAllWithoutTextElsePartOfNameOrPhoneAndATapFillsTheFields()
        Dim counts As New List(Of Integer)
        Dim picked As String = Nothing
        Using Answer(Nothing, Sub(c)
                                  Dim rows As Func(Of Integer) = Function() DirectCast(c.DataGrid1.DataSource, DataTable).Rows.Count
                                  ' An empty search text lists all three customers.
                                  c.ButtonFind.PerformClick()
                                  counts.Add(rows())
                                  ' "tea" matches Dragon Tea House and Tea Garden despite the case
                                  ' difference, giving 2 rows.
                                  c.TextBoxFind.Text = "tea"
                                  c.ButtonFind.PerformClick()
                                  counts.Add(rows())
                                  ' Row 1 of those two is Tea Garden. Tapping it fills the name,
                                  ' the phone, the empty address and ID 3.
                                  c.DataGrid1.CurrentRowIndex = 1
                                  Tap(c.DataGrid1)
                                  picked = String.Join("|", c.TextBoxName.Text, c.TextBoxTel.Text, c.TextBoxAddr.Text, c.LabelCID.Text)
                                  c.MenuItem1.PerformClick()
                              End Sub)
            ' The dialog is shown directly, without the cart. Confirming with MenuItem1 makes it
            ' return Yes.
            Assert.Equal(DialogResult.Yes, Global.iCart2013.My.MyProject.Forms.FormRemoteSelectCustomer.ShowDialog())
        End Using
        Assert.Equal({3, 2}, counts)
        Assert.Equal("Tea Garden|0755-123||3", picked)
    End Sub

    <Fact>
    Public Sub NewCustomer_IsAddedOnTheServerAndBecomesTheSalesCustomer()
        Dim cart As FormCart = OpenCart()
        ' Ok leaves the employee selection as it is. The order later records employee 1.
        Using Answer(AddressOf Ok, Sub(c)
                                       c.ButtonAdd.PerformClick()
                                       c.TextBoxName.Text = "O'Neil 商店"
                                       c.TextBoxTel.Text = "139-0000"
                                       c.TextBoxAddr.Text = "Harbour 9"
                                       c.ButtonAddOk.PerformClick()
                                   End Sub, "OK", "No")
            cart.ButtonSent.PerformClick()
        End Using
        ' Three seeded customers make the new one number 4. The quote in the name arrives intact.
        Assert.Equal({"O'Neil 商店 139-0000 Harbour 9"}, ServerRows("SELECT CompanyName, Phone, [Address] FROM Customers WHERE CustomerID = 4"))
        Assert.Equal("添加客户完成" & vbCrLf & vbCrLf & "客户编号: 4", messages(0))
        Assert.Equal({"4 1"}, ServerRows("SELECT CustomerID, EmployeeID FROM Orders"))
    End Sub

    <Fact>
    Public Sub NewCustomer_WithoutANameIsRefusedWithTheNotification()
        ' The dialog is shown directly, without the cart.
        Dim c As FormRemoteSelectCustomer = Global.iCart2013.My.MyProject.Forms.FormRemoteSelectCustomer
        Dim shown As Boolean
        Using Answer(Nothing, Sub(f)
                                  f.ButtonAdd.PerformClick()
                                  f.TextBoxTel.Text = "139-0000"
                                  f.ButtonAddOk.PerformClick()
                                  ' A visible notification with the add button still shown means
                                  ' the dialog stayed in add mode.
                                  shown = f.Notification1.Visible AndAlso f.ButtonAddOk.Visible
                                  f.MenuItem2.PerformClick()
                              End Sub)
            c.ShowDialog()
        End Using
        ' Hidden after the dialog closes so the notification does not stay on screen past this
        ' test.
        c.Notification1.Visible = False
        Assert.True(shown)
        Assert.Equal("客户名称不能为空。", c.Notification1.Text)
        ' The count stays at three, and no message box appeared.
        Assert.Equal({"3"}, ServerRows("SELECT count(*) FROM Customers"))
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub Send_WithTheServerStoppedEndsInTheErrorMessageAndTheStatusTurnsOffline()
        Dim cart As FormCart = OpenCart()
        ' The server stops, the program's open connection is closed and the pools are cleared, so
        ' the send meets no live connection.
        server.Stop()
        ConPublic.Close()
        SqlConnection.ClearAllPools()
        Using Answer(AddressOf Ok, Sub(c) c.MenuItem1.PerformClick(), "OK", "No")
            cart.ButtonSent.PerformClick()
            ' Runs the menu's Popup handler as opening that menu would. The test then waits for
            ' the offline text.
            cart.GetType().GetMethod("MenuItem4_Popup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cart, New Object() {cart.MenuItem4, EventArgs.Empty})
            Assert.True(WaitUntil(Function() cart.StatusBar1.Text = "*远端主机离线*"))
        End Using
        ' The error message comes first. Then come the question about emptying the cart and the
        ' message asking to check the connection.
        Assert.StartsWith("添加订单遇到错误,请检查远端主机是否连线.", messages(0))
        Assert.Equal({"清空购物车吗?", "请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网."}, messages.Skip(1))
        ' The "No" kept all three cart lines.
        Assert.Equal("3", LocalLines())
    End Sub
End Class
