Imports System.IO
Imports System.Collections.Generic
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports iCart2013

''' <summary>
''' The local work on the handheld: 点货 (FormOrderPIC), 盘货 (FormStock), ProductAdd,
''' FormProductsLocal and the cart (FormCart), on a fresh ds_shop.sdf in a temp folder with the
''' program's globals set up as FormMain_Load sets them.
''' </summary>
Public Class LocalWorkTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, which Dispose deletes with both .sdf files.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "localwork" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Every form a test opens is kept here so that Dispose can dispose it.
    ''' </summary>
    Private ReadOnly forms As New List(Of Form)
    Private Shared ReadOnly Picture As Byte() = MakePicture()

    Public Sub New()
        Directory.CreateDirectory(dir)
        MakeLocalDatabase(Path.Combine(dir, "ds_shop.sdf"))
        ' As FormMain_Load: the local database beside the program, setting.sdf made with its Config table.
        AppPath = dir
        ConLocal = New SqlCeConnection("Data Source=" + AppPath + "\ds_shop.sdf;Persist Security Info=False;Max Database Size=1500;SSCE:Max Buffer Size=4096")
        ' setting.sdf and its Config table are needed because the cart saves DefaultOrderType
        ' through them and GetSettings reads it back.
        Dim engine As New SqlCeEngine("Data Source =" + AppPath + "\setting.sdf")
        engine.CreateDatabase()
        ConSetting = New SqlCeConnection("Data Source=" + AppPath + "\setting.sdf;Persist Security Info=False;Max Database Size=100")
        ConSetting.Open()
        Dim cmd As SqlCeCommand = ConSetting.CreateCommand()
        cmd.CommandText = "CREATE TABLE Config([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY,[Name] [nvarchar](50) NULL,[Value] [nvarchar](250) NULL)"
        cmd.ExecuteNonQuery()
        ' OID 0 means no order is chosen, so the forms pick the current order by the rule that
        ' CurrentOrder_IsOIDElseTheNewestOrderElseOne checks.
        OID = 0
        DefaultOrderType = "Orders"
        CusConnectionString1 = ""
        localPtable2 = Nothing
        LoadingLocalDate = False
        ' Green Tea has a picture and Rice has none, which the picture-box assertions rely on.
        ' Both have 10 in stock and a purchase price of 1.
        AddProduct(1, "6901001", "A01", "Green Tea", 2.5D, Picture)
        AddProduct(2, "6902002", "B02", "Rice", 4D, Nothing)
    End Sub

    Private Sub AddProduct(ByVal pid As Integer, ByVal barcode As String, ByVal code As String, ByVal name As String, ByVal price As Decimal, ByVal image As Byte())
        Dim cmd As New SqlCeCommand("INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock, Image) VALUES (@pid, @bar, @code, @name, 1, @price, 10, @img)", ConLocal)
        ' The connection is opened only when it is closed, since an earlier call may have left it
        ' open.
        If ConLocal.State = ConnectionState.Closed Then ConLocal.Open()
        cmd.Parameters.Add("@pid", SqlDbType.Int).Value = pid
        cmd.Parameters.Add("@bar", SqlDbType.NVarChar).Value = barcode
        cmd.Parameters.Add("@code", SqlDbType.NVarChar).Value = code
        cmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = name
        cmd.Parameters.Add("@price", SqlDbType.Money).Value = price
        ' A Nothing image is stored as DBNull, so the column holds NULL rather than an empty
        ' array.
        cmd.Parameters.Add("@img", SqlDbType.Image).Value = If(image, DBNull.Value)
        cmd.ExecuteNonQuery()
    End Sub

    Private Function Scalar(ByVal sql As String) As String
        ' Convert.ToString gives "" for a NULL or missing result instead of throwing.
        Return Convert.ToString(New SqlCeCommand(sql, ConLocal).ExecuteScalar())
    End Function

    ''' <summary>The lines of OrderDetails as "OrderID ProductID Quantity", in ID order.</summary>
    Private Function Lines() As String()
        Dim list As New List(Of String)
        ' Ordering by ID keeps the lines in the order they were added, which the array comparisons
        ' depend on.
        Dim rs As SqlCeResultSet = New SqlCeCommand("SELECT OrderID, ProductID, Quantity FROM OrderDetails ORDER BY ID", ConLocal).ExecuteResultSet(ResultSetOptions.Scrollable)
        Do While rs.Read()
            list.Add(rs("OrderID") & " " & rs("ProductID") & " " & CDec(rs("Quantity")))
        Loop
        Return list.ToArray()
    End Function

    Private Function Shown(Of T As {Form, New})() As T
        Dim f As New T
        forms.Add(f)
        f.Show()
        Return f
    End Function

    ''' <summary>Runs a private handler of a form, as its event would.</summary>
    Private Shared Sub Raise(ByVal form As Form, ByVal handler As String, ByVal e As EventArgs)
        ' The handlers are private, so they are found by name through reflection, and the form
        ' itself is passed as the sender.
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, e})
    End Sub

    ''' <summary>
    ''' One Enter key event serves every simulated keypress.
    ''' </summary>
    Private Shared ReadOnly Enter As New KeyEventArgs(Keys.Enter)

    ''' <summary>Answers each showing of a modal form once, with the first step that takes it.</summary>
    Private Shared Function Once(ByVal ParamArray steps As Func(Of Form, Boolean)()) As DialogAnswerer
        ' done holds the forms already answered during their current showing.
        Dim done As New HashSet(Of Form)
        Return New DialogAnswerer(Function(f)
                                      If done.Contains(f) Then Return False
                                      done.Add(f)
                                      ' A form leaves done when it is hidden or shown again, so a
                                      ' dialog shown a second time is answered afresh.
                                      AddHandler f.VisibleChanged, Sub() done.Remove(f)
                                      For Each s As Func(Of Form, Boolean) In steps
                                          If s(f) Then Return True
                                      Next
                                      ' If no step took the form, it is dropped from done, so a
                                      ' later offer is tried again.
                                      done.Remove(f)
                                      Return False
                                  End Function)
    End Function

    ''' <summary>
    ''' Does what opens a further dialog after the answering tick, whose timer does not tick again
    ''' until it returns.
    ''' </summary>
    Private Shared Sub Later(ByVal f As Form, ByVal action As Action)
        f.BeginInvoke(action)
    End Sub

    Private Shared Function Button(ByVal text As String) As Func(Of Form, Boolean)
        ' The step takes a form only when DialogAnswerer.Click finds a button with that text and
        ' presses it.
        Return Function(f) DialogAnswerer.Click(f, text)
    End Function

    <Fact>
    Public Sub OrderPIC_FindsByNameOrBarcodeShowsPictureAndAddsToTheCart()
        Dim f As FormOrderPIC = Shown(Of FormOrderPIC)()
        ' Only Green Tea has "tea" in its name, so one record is found, and because it has a
        ' picture the picture box shows.
        f.find("tea")
        Assert.Equal("1 记录", f.StatusBar1.Text)
        Assert.True(f.PictureBox1.Visible)
        f.ButtonAdd.PerformClick()

        f.TextBoxFind.Text = "6902002"
        ' Enter in the search box searches by barcode. Rice has no picture, so the box is hidden.
        Raise(f, "TextBoxFind_KeyDown", Enter)
        Assert.Equal("Rice", f.DataGridProducts.Item(0, 1))
        Assert.False(f.PictureBox1.Visible)
        f.ButtonAdd.PerformClick()

        ' With OID 0 and no orders, both lines go to order 1, and adding a line leaves OID at 1.
        Assert.Equal({"1 1 1", "1 2 1"}, Lines())
        Assert.Equal(1, OID)
    End Sub

    <Fact>
    Public Sub OrderPIC_SearchFindingNothingLeavesNothingToAddOrEdit()
        Dim f As FormOrderPIC = Shown(Of FormOrderPIC)()
        f.find("zzz")
        Assert.Equal("0 记录", f.StatusBar1.Text)
        ' With no row found, Add and Edit both do nothing and no line is written.
        f.ButtonAdd.PerformClick()
        f.MenuItemEdit.PerformClick()
        Assert.Empty(Lines())
    End Sub

    <Fact>
    Public Sub CurrentOrder_IsOIDElseTheNewestOrderElseOne()
        ' No orders exist yet, so this line goes to order 1.
        FormOrderPIC.AddOrderLine(1, "6901001", "A01", "Green Tea", 2.5D, 1)
        SQL_quiryLocal("INSERT INTO Orders (Remark) VALUES ('first')", False)
        SQL_quiryLocal("INSERT INTO Orders (Remark) VALUES ('second')", False)
        ' OID is reset so that the newest order, 2, is chosen. After that, OID 7 is used as it
        ' stands although no order 7 exists.
        OID = 0
        FormOrderPIC.AddOrderLine(1, "6901001", "A01", "Green Tea", 2.5D, 1)
        OID = 7
        FormOrderPIC.AddOrderLine(1, "6901001", "A01", "Green Tea", 2.5D, 1)
        Assert.Equal({"1 1 1", "2 1 1", "7 1 1"}, Lines())
    End Sub

    <Fact>
    Public Sub OrderPIC_SameProductAddedTwiceMakesTwoLinesAndTheCartCountsBoth()
        Dim f As FormOrderPIC = Shown(Of FormOrderPIC)()
        f.find("B02")
        f.ButtonAdd.PerformClick()
        ' Adding the same product twice writes two lines of quantity 1, not one line of 2. The
        ' cart still totals both: 4 x 1 + 4 x 1 = 8.00.
        f.ButtonAdd.PerformClick()
        Assert.Equal({"1 2 1", "1 2 1"}, Lines())
        Dim cart As FormCart = Shown(Of FormCart)()
        Assert.Equal("8.00", cart.LabelTotal.Text)
    End Sub

    <Fact>
    Public Sub OrderPIC_MenuAddsAndEditsProductsWithProductAddAndLogsThem()
        Dim f As FormOrderPIC = Shown(Of FormOrderPIC)()
        Dim seen As New List(Of String)
        Dim dialogs As New List(Of Form)
        ' The first step fills in ProductAdd. Button("No") answers the question the save raises,
        ' declining to add another product.
        Using Once(Function(d)
                       Dim add As ProductAdd = TryCast(d, ProductAdd)
                       If add Is Nothing Then Return False
                       dialogs.Add(add)
                       seen.Add(add.editid & " " & add.条码TextBox.Text & " " & add.商品TextBox.Text & " " & add.库存TextBox.Text)
                       ' editid 0 marks a new product, whose boxes start empty, so every field is
                       ' filled in; an edit changes only the name.
                       If add.editid = 0 Then
                           add.条码TextBox.Text = "6903003"
                           add.编号TextBox.Text = "C03"
                           add.进价TextBox.Text = "1"
                           add.售价TextBox.Text = "3"
                           add.库存TextBox.Text = "5"
                       End If
                       add.商品TextBox.Text = If(add.editid = 0, "Salt", "Long Rice")
                       ' The save is posted with Later because it opens a further dialog, which
                       ' the answerer can take only after this callback has returned.
                       Later(add, Sub() add.MenuItem2.PerformClick())
                       Return True
                   End Function, Button("No"))
            f.MenuItemAdd.PerformClick()
            f.find("B02")
            f.MenuItemEdit.PerformClick()
        End Using
        ' "0   " is editid 0 followed by three empty boxes, and the edit opens on Rice's row with
        ' stock 10.
        Assert.Equal({"0   ", "2 6902002 Rice 10"}, seen)
        ' Each dialog is disposed once closed, not left to the finalizer's thread.
        Assert.All(dialogs, Sub(d) Assert.True(d.IsDisposed))
        Assert.Equal("Salt", Scalar("SELECT ProductName FROM Products WHERE PID = 3"))
        Assert.Equal("Long Rice", Scalar("SELECT ProductName FROM Products WHERE PID = 2"))
        ' The new product (PID 3) is logged as type 1 and the edited one (PID 2) as type 2.
        ' group_concat works because the .sdf is a SQLite file.
        Assert.Equal("3 1|2 2", Scalar("SELECT group_concat(PID || ' ' || TYPE, '|') FROM ProductsModify"))
        ' The new product's stock became a line of the current order.
        Assert.Equal({"1 3 5"}, Lines())
    End Sub

    <Fact>
    Public Sub ProductAdd_ContinuingToAddStillRecordsTheStockLine()
        ' The form is shown on its own, without FormOrderPIC, so its save runs directly.
        Dim add As ProductAdd = Shown(Of ProductAdd)()
        add.条码TextBox.Text = "6903003" : add.编号TextBox.Text = "C03" : add.商品TextBox.Text = "Salt"
        add.进价TextBox.Text = "1" : add.售价TextBox.Text = "3" : add.库存TextBox.Text = "5"
        ' Answering "Yes" to adding another keeps the form open with its stock box cleared, and
        ' the line for the first product's stock of 5 is still written.
        Using New DialogAnswerer("Yes")
            add.MenuItem2.PerformClick()
        End Using
        Assert.Equal("", add.库存TextBox.Text)
        Assert.Equal({"1 3 5"}, Lines())
    End Sub

    <Fact>
    Public Sub OrderPIC_ProductListSavesWhatItsDialogsLeavePendingOnClose()
        ' FormProductsLocal here is the My.Forms default instance, so the list the program opens
        ' reads and saves through the test's ConLocal.
        iCart2013.My.MyProject.Forms.FormProductsLocal.ProductsTableAdapter.Connection = ConLocal
        Dim f As FormOrderPIC = Shown(Of FormOrderPIC)()
        Dim loaded As Boolean = False
        Dim beforeClose As String = Nothing
        Using Once(Function(d)
                       ' The first dialog is a message answered with OK, and the list form is
                       ' taken only after it.
                       If Not DialogAnswerer.Click(d, "OK") Then Return False
                       loaded = True
                       Return True
                   End Function,
                   Function(d)
                       Dim list As FormProductsLocal = TryCast(d, FormProductsLocal)
                       If list Is Nothing OrElse Not loaded Then Return False
                       ' Row 1 is Rice (PID 2). Tapping it opens the summary and then the edit
                       ' dialog, and New opens an edit dialog with an empty PID.
                       list.DataGrid1.CurrentRowIndex = 1
                       Later(list, Sub()
                                       Raise(list, "DataGrid1_Click", EventArgs.Empty)
                                       list.NewMenuItemMenuItem.PerformClick()
                                       ' Read before the list closes, the name is still Rice: the
                                       ' dialogs' changes stay pending until the list is closed.
                                       beforeClose = Scalar("SELECT ProductName FROM Products WHERE PID = 2")
                                       list.Close()
                                   End Sub)
                       Return True
                   End Function,
                   Function(d)
                       Dim summary As ProductsSummaryViewDialog = TryCast(d, ProductsSummaryViewDialog)
                       If summary Is Nothing Then Return False
                       Later(summary, Sub() summary.EditMenuItemMenuItem.PerformClick())
                       Return True
                   End Function,
                   Function(d)
                       Dim edit As ProductsEditViewDialog = TryCast(d, ProductsEditViewDialog)
                       If edit Is Nothing Then Return False
                       ' An empty PID marks the dialog that New opened, which gets PID 9 and code
                       ' Z09 as well as a name.
                       If edit.PIDTextBox.Text = "" Then
                           Type(edit.PIDTextBox, "9")
                           Type(edit.编号TextBox, "Z09")
                       End If
                       Type(edit.商品TextBox, If(edit.PIDTextBox.Text = "9", "Sugar", "Brown Rice"))
                       edit.Close()
                       Return True
                   End Function)
            f.MenuItemList.PerformClick()
        End Using
        ' Brown Rice and Sugar appear only after the close, so closing the list is what saves
        ' them.
        Assert.Equal("Rice", beforeClose)
        Assert.Equal("Brown Rice", Scalar("SELECT ProductName FROM Products WHERE PID = 2"))
        Assert.Equal("Sugar", Scalar("SELECT ProductName FROM Products WHERE UserCode = 'Z09'"))
    End Sub

    ''' <summary>Types into a bound box and leaves it, which writes the value to the row.</summary>
    Private Shared Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        ' Setting Text alone does not update the bound row; WriteValue pushes the value the way
        ' leaving the box would.
        box.DataBindings("Text").WriteValue()
    End Sub

    <Fact>
    Public Sub Stock_FindsTheBarcodeRecordsTheCountAndRefusesOneThatIsNoNumber()
        Dim f As FormStock = Shown(Of FormStock)()
        f.TextBoxBarcode.Text = "6901001"
        Raise(f, "TextBoxBarcode_KeyDown", Enter)
        Assert.Equal({"Green Tea", "编号: A01", "库存: 10"}, {f.LabelName.Text, f.LabelCode.Text, f.LabelStock.Text})
        Assert.True(f.PictureBox1.Visible)
        ' Both "abc" and an empty count are refused with exactly one message each, and neither
        ' writes a line.
        For Each count As String In {"abc", ""}
            f.TextBoxCount.Text = count
            Using answer As New DialogAnswerer("OK")
                Raise(f, "TextBoxCount_KeyDown", Enter)
                Assert.Single(answer.Seen)
            End Using
        Next
        Assert.Empty(Lines())
        f.TextBoxCount.Text = "12"
        Raise(f, "TextBoxCount_KeyDown", Enter)
        ' A valid count is recorded as a line of order 1, with the count as the quantity.
        Assert.Equal({"1 1 12"}, Lines())
    End Sub

    <Fact>
    Public Sub Stock_UnknownBarcodeOffersProductAddWithTheBarcode()
        Dim f As FormStock = Shown(Of FormStock)()
        f.TextBoxBarcode.Text = "777"
        Dim barcode As String = Nothing
        Dim add As Form = Nothing
        ' "Yes" answers the offer to add the unknown product. The second step closes the
        ' ProductAdd that opens and keeps the barcode it was given.
        Using answer As DialogAnswerer = Once(Button("Yes"), Function(d)
                                                                 If TypeOf d IsNot ProductAdd Then Return False
                                                                 add = d
                                                                 barcode = DirectCast(d, ProductAdd).条码TextBox.Text
                                                                 d.Close()
                                                                 Return True
                                                             End Function)
            Raise(f, "TextBoxBarcode_KeyDown", Enter)
            Assert.Equal("本地没有此商品", f.StatusBar1.Text)
        End Using
        Assert.Equal("777", barcode)
        ' The closed ProductAdd is disposed, and the name label stays empty because no product was
        ' found.
        Assert.True(add.IsDisposed)
        Assert.Equal("", f.LabelName.Text)
    End Sub

    <Fact>
    Public Sub Main_FirstButtonOpensStockCountingWhenTheTypeIsPanHuo()
        DefaultOrderType = "PanHuo"
        ' FormMain is constructed but not shown; only its button handler is run.
        Dim main As New FormMain
        forms.Add(main)
        Using answer As DialogAnswerer = Once(Function(d)
                                                  If TypeOf d IsNot FormStock Then Return False
                                                  d.Close()
                                                  Return True
                                              End Function)
            Raise(main, "ButtonLocal_Click", EventArgs.Empty)
            ' Seen records each dialog the answerer was given, and the first line of this one's
            ' entry is 盘货.
            Assert.Equal("盘货", answer.Seen.Single().Split(vbLf)(0))
        End Using
    End Sub

    ''' <summary>Orders 1 (lines 2.5 x 2) and 2 (line 4 x 1), newest first in the order box.</summary>
    Private Sub TwoOrders()
        SQL_quiryLocal("INSERT INTO Orders (Remark) VALUES ('first')", False)
        SQL_quiryLocal("INSERT INTO Orders (Remark) VALUES ('second')", False)
        ' OID is set before each line so the line goes to the intended order, then reset so the
        ' forms choose for themselves.
        OID = 1
        FormOrderPIC.AddOrderLine(1, "6901001", "A01", "Green Tea", 2.5D, 2)
        OID = 2
        FormOrderPIC.AddOrderLine(2, "6902002", "B02", "Rice", 4D, 1)
        OID = 0
    End Sub

    <Fact>
    Public Sub Cart_ShowsTheNewestOrderChoosesAnotherAndRefreshes()
        TwoOrders()
        Dim cart As FormCart = Shown(Of FormCart)()
        ' The cart opens on the newest order, "second", totals its 4 x 1 line and makes it the
        ' current order.
        Assert.Equal({"second", "4.00", "2"}, {cart.ComboBoxOID.Text, cart.LabelTotal.Text, CStr(OID)})
        cart.ComboBoxOID.SelectedIndex = 1
        ' Picking index 1 (order "first") and pressing Button6 switches to it: 2.5 x 2 = 5.00, and
        ' OID becomes 1.
        cart.Button6.PerformClick()
        Assert.Equal({"5.00", "1", "Green Tea"}, {cart.LabelTotal.Text, CStr(OID), CStr(cart.DataGridOrderDetails.Item(0, 1))})
        ' With OID now 1, the new Rice line joins order 1, so after Refresh the total is 5 + 4 =
        ' 9.00.
        FormOrderPIC.AddOrderLine(2, "6902002", "B02", "Rice", 4D, 1)
        cart.ButtonRefresh.PerformClick()
        Assert.Equal("9.00", cart.LabelTotal.Text)
    End Sub

    <Fact>
    Public Sub Cart_DeletesTheChosenOrderWithItsLinesThenAllWithoutOrders()
        TwoOrders()
        Dim cart As FormCart = Shown(Of FormCart)()
        Using answer As New DialogAnswerer("No")
            cart.ButtonDelete.PerformClick()
        End Using
        Assert.Equal("2", Scalar("SELECT count(*) FROM Orders"))
        Using answer As New DialogAnswerer("Yes")
            ' With Yes, the chosen order 2 and its line are deleted after one question, and the
            ' box falls back to order 1.
            cart.ButtonDelete.PerformClick()
            Assert.Single(answer.Seen)
        End Using
        Assert.Equal({"1", "first", "5.00"}, {Scalar("SELECT count(*) FROM Orders"), cart.ComboBoxOID.Text, cart.LabelTotal.Text})
        Assert.Equal({"1 1 2"}, Lines())

        ' With every order gone, the line for order 2 has no order, and deleting then removes all
        ' such lines.
        SQL_quiryLocal("delete Orders", False)
        OID = 2
        FormOrderPIC.AddOrderLine(2, "6902002", "B02", "Rice", 4D, 1)
        OID = 0
        Using answer As New DialogAnswerer("Yes")
            cart.ButtonDelete.PerformClick()
        End Using
        Assert.Empty(Lines())
        Assert.Equal("0.00", cart.LabelTotal.Text)
    End Sub

    <Fact>
    Public Sub Cart_ClearsTheLinesOfTheChosenOrder()
        TwoOrders()
        Dim cart As FormCart = Shown(Of FormCart)()
        Using answer As New DialogAnswerer("Yes")
            ' MenuItem6 empties only the lines of the newest order; order 1's line stays.
            cart.MenuItem6.PerformClick()
        End Using
        Assert.Equal({"1 1 2"}, Lines())
        Assert.Equal("0.00", cart.LabelTotal.Text)
    End Sub

    <Fact>
    Public Sub Cart_OrderTypeIsSavedAsASettingAndShownInTheTitle()
        Dim cart As FormCart = Shown(Of FormCart)()
        ' The title follows DefaultOrderType: Orders shows 销售, PanHuo shows 盘点 and Pucharse shows
        ' 进货, and each choice is written to the settings.
        Assert.Equal("销售", cart.Text)
        cart.MenuItemPanhuo.PerformClick()
        Assert.Equal({"盘点", "PanHuo", "PanHuo"}, {cart.Text, DefaultOrderType, GetSettings("DefaultOrderType")})
        cart.MenuItemPucharse.PerformClick()
        Assert.Equal({"进货", "Pucharse", "Pucharse"}, {cart.Text, DefaultOrderType, GetSettings("DefaultOrderType")})
    End Sub

    <Fact>
    Public Sub Cart_TapOnALineOpensItsDialogsAndAnEditShowsInTheTotalAfterRefresh()
        TwoOrders()
        Dim cart As FormCart = Shown(Of FormCart)()
        Dim summaryText As String = Nothing
        Using Once(Function(d)
                       Dim summary As OrderDetails1SummaryViewDialog = TryCast(d, OrderDetails1SummaryViewDialog)
                       If summary Is Nothing Then Return False
                       summaryText = summary.商品Label1.Text & " " & summary.数量Label1.Text
                       Later(summary, Sub() summary.EditMenuItemMenuItem.PerformClick())
                       Return True
                   End Function,
                   Function(d)
                       Dim edit As OrderDetails1EditViewDialog = TryCast(d, OrderDetails1EditViewDialog)
                       If edit Is Nothing Then Return False
                       Type(edit.数量TextBox, "3")
                       edit.Close()
                       Return True
                   End Function)
            ' The cart's current row is the Rice line of order 2, with quantity 1.
            Raise(cart, "DataGridOrderDetails_Click", EventArgs.Empty)
        End Using
        Assert.Equal("Rice 1", summaryText)
        ' The edit is not in the total until Refresh, which then gives 4 x 3 = 12.00.
        Assert.Equal("4.00", cart.LabelTotal.Text)
        cart.ButtonRefresh.PerformClick()
        Assert.Equal("12.00", cart.LabelTotal.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every form is disposed before the connections close and the folder is deleted.
        For Each f As Form In forms
            f.Dispose()
        Next
        ConLocal.Close()
        ConSetting.Close()
        Directory.Delete(dir, True)
    End Sub
End Class
