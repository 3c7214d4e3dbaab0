Imports System.Data.SqlServerCe

Public Class FormOrderPIC

    ''' <summary>
    ''' On a mobile device the form fills the screen with no border or control box. In every case
    ''' the cursor is reset to the default, so no wait cursor is left over from the caller.
    ''' </summary>
    Private Sub FormOrderPIC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsMobileDevice Then
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.ControlBox = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Puts the text in the search box and searches, so FormSync can call it before ShowDialog.
    ''' </summary>
    Public Sub find(ByVal text As String)
        TextBoxFind.Text = text
        findLocal()
    End Sub

    Private Sub findLocal()
        Cursor.Current = Cursors.WaitCursor
        ' ConLocal is shared and opened only when needed. It is left open after the query, so
        ' later searches and inserts reuse it.
        If ConLocal.State = ConnectionState.Closed Then
            ConLocal.Open()
        End If
        ' Columns 0 to 7: 编号, 商品, 价格, 库存, 条码, 进价, PID, Image.
        Dim cmd As New SqlCeCommand("SELECT   UserCode as 编号, ProductName as 商品, UnitPrice as 价格, UnitsInStock as 库存, BarCode as 条码, PricePurchase as 进价, PID, Image FROM Products" & _
            " where (BarCode LIKE @find) OR (UserCode LIKE @find) OR (ProductName LIKE @find) ORDER BY UserCode", ConLocal)
        ' The text is wrapped in % wildcards, so it matches anywhere in the barcode, user code or
        ' name. For example, typing 12 searches for %12%, which matches the barcode 6912345.
        cmd.Parameters.Add("@find", SqlDbType.NVarChar).Value = "%" & TextBoxFind.Text & "%"
        ' The scrollable result set is bound through its view, and the status bar shows that
        ' view's row count.
        Dim RS As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
        DataGridProducts.DataSource = RS.ResultSetView
        StatusBar1.Text = RS.ResultSetView.Count & " 记录"
        ' This runs after the grid is rebound, so the picture follows the new current row rather
        ' than one from the previous search.
        ShowPicture()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ShowPicture()
        PictureBox1.Image = Nothing
        PictureBox1.Visible = False
        Try
            ' No row chosen (-1) throws here and leaves the picture hidden.
            Dim img As Object = DataGridProducts.Item(DataGridProducts.CurrentRowIndex, 7)
            If img IsNot DBNull.Value Then
                ' Column 7 holds the raw image bytes. If they cannot be decoded, the catch leaves
                ' the picture hidden.
                PictureBox1.Image = New Bitmap(New System.IO.MemoryStream(CType(img, Byte())))
                PictureBox1.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The current order, found as ProductAdd finds it: OID, else the newest OrderID, else 1.
    ''' </summary>
    Friend Shared Function CurrentOrderID() As Integer
        ' An OID of zero means no order has been chosen yet. The result is cached in OID, so later
        ' calls skip the query.
        If OID = 0 Then
            Dim pcount As String = SQL_quiryLocal("select max(OrderID) as pcount from Orders", True)
            If IsNumeric(pcount) Then
                OID = pcount
            Else
                ' Any non-numeric result from the max query falls back to order 1.
                OID = 1
            End If
        End If
        Return OID
    End Function

    ''' <summary>
    ''' Adds a line to the current order in the local OrderDetails; FormCart shows it.
    ''' </summary>
    Friend Shared Sub AddOrderLine(ByVal PID As Object, ByVal BarCode As Object, ByVal UserCode As Object, ByVal ProductName As Object, ByVal UnitPrice As Object, ByVal Quantity As Decimal)
        Dim orderID As Integer = CurrentOrderID()
        If ConLocal.State = ConnectionState.Closed Then
            ConLocal.Open()
        End If
        Dim cmd As New SqlCeCommand("INSERT INTO [OrderDetails] ([OrderID],[ProductID], [BarCode], [UserCode], [ProductName], [UnitPrice], [Quantity]) VALUES (@oid,@pid,@barcode,@usercode,@name,@price,@quantity)", ConLocal)
        cmd.Parameters.Add("@oid", SqlDbType.Int).Value = orderID
        cmd.Parameters.Add("@pid", SqlDbType.Int).Value = PID
        cmd.Parameters.Add("@barcode", SqlDbType.NVarChar).Value = BarCode
        cmd.Parameters.Add("@usercode", SqlDbType.NVarChar).Value = UserCode
        cmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = ProductName
        cmd.Parameters.Add("@price", SqlDbType.Money).Value = UnitPrice
        cmd.Parameters.Add("@quantity", SqlDbType.Decimal).Value = Quantity
        ' Each call inserts a new row. Adding the same product twice gives two lines of quantity
        ' 1, not one line of 2.
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        findLocal()
    End Sub

    Private Sub TextBoxFind_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxFind.KeyDown
        If e.KeyCode = Keys.Enter Then
            findLocal()
        End If
    End Sub

    Private Sub DataGridProducts_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProducts.CurrentCellChanged
        ShowPicture()
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim i As Integer = DataGridProducts.CurrentRowIndex
        ' CurrentRowIndex can be -1 or past the end after a search returns fewer rows, so it is
        ' checked against the bound row count.
        If i < 0 OrElse i >= DataGridProducts.BindingContext(DataGridProducts.DataSource).Count Then Exit Sub
        ' The grid columns used are 6 (PID), 4 (barcode), 0 (user code), 1 (name) and 2 (price).
        ' The quantity is always 1.
        AddOrderLine(DataGridProducts.Item(i, 6), DataGridProducts.Item(i, 4), DataGridProducts.Item(i, 0), DataGridProducts.Item(i, 1), DataGridProducts.Item(i, 2), 1)
        ' OID is read after AddOrderLine, which has set it through CurrentOrderID.
        StatusBar1.Text = "已加入 " & DataGridProducts.Item(i, 1).ToString & " (单据 " & OID & ")"
    End Sub

    Private Sub MenuItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAdd.Click
        Dim form As New ProductAdd
        form.ShowDialog()
        form.Dispose()
        ' The search runs again after the dialog closes, so the grid shows the added product.
        findLocal()
    End Sub

    Private Sub MenuItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEdit.Click
        Dim i As Integer = DataGridProducts.CurrentRowIndex
        If i < 0 OrElse i >= DataGridProducts.BindingContext(DataGridProducts.DataSource).Count Then Exit Sub
        Dim form As New ProductAdd
        ' editid receives the row's PID, and the text boxes are filled from columns 4, 0, 1, 5, 2
        ' and 3.
        form.editid = DataGridProducts.Item(i, 6)
        form.条码TextBox.Text = DataGridProducts.Item(i, 4).ToString
        form.编号TextBox.Text = DataGridProducts.Item(i, 0).ToString
        form.商品TextBox.Text = DataGridProducts.Item(i, 1).ToString
        form.进价TextBox.Text = DataGridProducts.Item(i, 5).ToString
        form.售价TextBox.Text = DataGridProducts.Item(i, 2).ToString
        form.库存TextBox.Text = DataGridProducts.Item(i, 3).ToString
        form.ShowDialog()
        form.Dispose()
        ' The search runs again so the grid shows the edited values.
        findLocal()
    End Sub

    Private Sub MenuItemList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemList.Click
        FormProductsLocal.ShowDialog()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
