Imports Microsoft.WindowsCE.Forms

''' <summary>
''' Cart screen for locally stored order lines. It lets the user pick which local order to view,
''' then sends the shown lines to the remote host as a stock count, purchase or sale. It relies on
''' shared values defined elsewhere: OID (the chosen order, 0 meaning all), rowCount, RemoteOnline
''' and DefaultOrderType, which decides both the checked menu item and which save routine Send runs.
''' </summary>
Public Class FormCart
    ''' <summary>
    ''' Starts at 0 and is overwritten each time an employee dialog returns Yes. The value is
    ''' written unquoted into the EmployeeID column of every header insert.
    ''' </summary>
    Public EmployeeID As Integer = 0

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rereads the grid and total for the current OID without changing which order is selected.
    ''' </summary>
    Private Sub ButtonRefresh_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        LoadOrderDetails()
    End Sub
    ''' <summary>
    ''' With OID = 0 the grid and total cover lines from every local order; otherwise only that
    ''' order's lines. The save routines read grid cells by column index (0 code, 1 name, 2
    ''' quantity, 3 price, 4 ProductID), so the SELECT list order here must not change. The Chinese
    ''' aliases are only the grid captions.
    ''' </summary>
    Private Sub LoadOrderDetails()
        If OID = 0 Then
            Dim sql As String = "SELECT   UserCode as 编号, ProductName as 商品, Quantity as 数量, UnitPrice as 价格,ProductID FROM OrderDetails"
            Me.DataGridOrderDetails.DataSource = loadTableLocal2(sql, False, False)

            Try
                ' If the total query or its formatting throws, the label keeps its previous text.
                ' The save routines parse this label as the SubTotal they send, so it should be
                ' refreshed together with the grid.
                Me.LabelTotal.Text = FormatNumber_SaleDiamelBits(SQL_quiryLocal("SELECT   SUM(UnitPrice * Quantity) AS Expr1  FROM  OrderDetails", True))
            Catch ex As Exception
            End Try
        Else
            Dim sql As String = "SELECT   UserCode as 编号, ProductName as 商品, Quantity as 数量, UnitPrice as 价格,ProductID FROM OrderDetails where OrderID=" & OID
            Me.DataGridOrderDetails.DataSource = loadTableLocal2(sql, False, False)

            Try
                Me.LabelTotal.Text = FormatNumber_SaleDiamelBits(SQL_quiryLocal("SELECT   SUM(UnitPrice * Quantity) AS Expr1  FROM  OrderDetails  where OrderID=" & OID, True))
            Catch ex As Exception
            End Try
        End If
        '显示单据状态
        Try
            ' A stored Status on the chosen order switches the document type to match. With
            ' "Order", it becomes "Orders". Any failure here leaves the current type and menu
            ' checks unchanged.
            Dim statusStr As String = SQL_quiryLocal("SELECT  Status  FROM  Orders  where OrderID=" & OID, True)
            ChangeDefaultOrderType(statusStr)
        Catch ex As Exception
        End Try



    End Sub
    ''' <summary>
    ''' Order matters. loadOrderID must set OID before LoadOrderDetails reads it. Send is then
    ''' disabled and re-enabled at the end only if the type is one of the three known keys. The
    ''' remote check runs on a background thread while the timer watches RemoteOnline for the
    ''' result.
    ''' </summary>
    Private Sub FormCart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' On a device the form fills the screen with no border or control box; on a desktop it
        ' stays a normal sizable window.
        If IsMobileDevice Then
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = FormBorderStyle.None
            Me.ControlBox = False
        Else
            Me.WindowState = FormWindowState.Normal
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.ControlBox = True

        End If

        ' Selects the newest local order and sets OID to it, so the first load shows that order.
        loadOrderID()

        LoadOrderDetails()

        Cursor.Current = Cursors.Default
        Me.Text = "发送数据"
        ' LoadOrderDetails above may already have enabled Send through ChangeDefaultOrderType.
        ' This resets it, and the call at the end of Load re-enables it for a known type.
        ButtonSent.Enabled = False
        ' The remote menu stays disabled until the timer sees RemoteOnline = 1.
        MenuItem4.Enabled = False

        ' RemoteOnline is reset to 0 so the timer keeps polling until the background TestRemote
        ' call leaves it at 1 or 2.
        RemoteOnline = 0
        Dim thread1 As New System.Threading.Thread(Sub() TestRemote(True, False))
        thread1.Start()

        TimerRemoteStatus.Enabled = True


        ' DefaultOrderType may already have been replaced by the order's stored Status in
        ' LoadOrderDetails. Reapplying it sets the menu checks and caption, and enables Send for
        ' PanHuo, Pucharse or Orders.
        ChangeDefaultOrderType(DefaultOrderType)

    End Sub
    ''' <summary>
    ''' Binds the order picker to all local orders, highest OrderID first, showing Remark and
    ''' returning OrderID as the value. Any exception is swallowed, leaving the picker and OID as
    ''' they were.
    ''' </summary>
    Private Sub loadOrderID()

        Try

            Dim ds As New DataSet()
            Dim da As New SqlServerCe.SqlCeDataAdapter("SELECT  OrderID,Remark FROM Orders ORDER BY OrderID DESC", ConLocal)
            da.Fill(ds, "Orders")
            Me.ComboBoxOID.DataSource = ds.Tables("Orders")
            Me.ComboBoxOID.DisplayMember = "Remark"
            Me.ComboBoxOID.ValueMember = "OrderID"

            ' Index 0 is the highest OrderID because of the DESC sort. With no orders, OID keeps
            ' whatever value it had before this call.
            If ComboBoxOID.Items.Count > 0 Then
                ComboBoxOID.SelectedIndex = 0
                OID = ComboBoxOID.SelectedValue
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Polls the shared flag: 1 means online, enabling MenuItem4 and stopping the timer; 2 means
    ''' offline, disabling it and stopping the timer. Any other value, such as the 0 set before a
    ''' test, leaves the timer running for the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRemoteStatus.Tick
        If RemoteOnline = 1 Then
            MenuItem4.Enabled = True
            TimerRemoteStatus.Enabled = False
            StatusBar1.Text = "远端主机在线"
        ElseIf RemoteOnline = 2 Then
            MenuItem4.Enabled = False
            TimerRemoteStatus.Enabled = False
            StatusBar1.Text = "*远端主机离线*"
        End If

    End Sub

    ''' <summary>
    ''' Here TestRemote runs directly on the UI thread, not on a new thread. The timer is restarted
    ''' so the status bar and MenuItem4 follow the new result.
    ''' </summary>
    Private Sub MenuItem4_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Popup
        TestRemote(True, False)
        TimerRemoteStatus.Enabled = True
    End Sub


    ''' <summary>
    ''' Send flow: push any pending product edits first, reload the cart so the grid matches local
    ''' data, run the save routine for DefaultOrderType, then offer to delete the sent order
    ''' locally. The save routines walk grid rows 0 to rowCount - 1, so the reload must come before
    ''' them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSent.Click

        '=======================================================
        '检查是否有新添加的产品没有发送
        Try
            ' Any row in ProductsModify means product edits are waiting. sentDates is set before
            ' FormSync opens modally. Send continues after the dialog closes, whatever its result.
            Dim ExitsNewData As Integer = SQL_quiryLocal("SELECT   count(*)  FROM  ProductsModify", True)
            If ExitsNewData > 0 Then
                MsgBox("请先发送新添/修改的数据")
                sentDates = True
                FormSync.ShowDialog()
            End If
        Catch ex As Exception
        End Try

        '=======================================================
        '上传后rowCount是上传的笔数,重新读取购物车
        LoadOrderDetails()

        Cursor.Current = Cursors.WaitCursor

        'sent data
        Select Case DefaultOrderType
            ' These keys are the exact strings ChangeDefaultOrderType stores, including the
            ' spelling "Pucharse". Any other value sends nothing, but the clear prompt below still
            ' appears.
            Case "PanHuo"
                SavePanHuo()
            Case "Pucharse"
                SavePurchase()

            Case "Orders"
                SaveOrders()

        End Select

        '=========================================
        '询问是否清空购物车
        If MsgBox("清空购物车吗?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes the chosen order's header and lines locally, whether or not the save above
            ' succeeded. The save routines report only through message boxes and return nothing.
            ' The picker and grid are then rebuilt.
            SQL_quiryLocal("delete Orders  where OrderID=" & OID, False)
            SQL_quiryLocal("delete OrderDetails where OrderID=" & OID, False)

            'clear all datanrid

            loadOrderID()
            LoadOrderDetails()
        End If

        '=========================================

    End Sub

    ''' <summary>
    ''' Switches the active document type. An empty string changes nothing, and "Order" is
    ''' normalised to "Orders". The setting is written only when the value actually changes. Only
    ''' the three known keys update the menu checks, caption and Send button; an unknown key is
    ''' still stored in DefaultOrderType and the settings. Example: Status "Order" becomes "Orders",
    ''' MenuItemOrder is checked, and the caption becomes that item's text.
    ''' </summary>
    Private Sub ChangeDefaultOrderType(ByVal DefaultOrderType1 As String)
        If DefaultOrderType1.Length = 0 Then Exit Sub
        If DefaultOrderType1 = "Order" Then
            DefaultOrderType1 = "Orders"
        End If
        If Not DefaultOrderType = DefaultOrderType1 Then
            SetSettings("DefaultOrderType", DefaultOrderType1)
        End If
        DefaultOrderType = DefaultOrderType1


        Select Case DefaultOrderType1
            Case "PanHuo"
                MenuItemPanhuo.Checked = True
                MenuItemPucharse.Checked = False
                MenuItemOrder.Checked = False
                Me.Text = MenuItemPanhuo.Text
                ButtonSent.Enabled = True
            Case "Pucharse"
                MenuItemPucharse.Checked = True
                MenuItemOrder.Checked = False
                MenuItemPanhuo.Checked = False
                Me.Text = MenuItemPucharse.Text
                ButtonSent.Enabled = True
            Case "Orders"
                MenuItemOrder.Checked = True
                MenuItemPucharse.Checked = False
                MenuItemPanhuo.Checked = False
                Me.Text = MenuItemOrder.Text
                ButtonSent.Enabled = True

        End Select
    End Sub
    ''' <summary>
    ''' Each menu item passes a fixed key; these must match the Select Case strings here and in the
    ''' Send handler.
    ''' </summary>
    Private Sub MenuItemOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOrder.Click

        ChangeDefaultOrderType("Orders")

    End Sub

    Private Sub MenuItemPucharse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPucharse.Click

        ChangeDefaultOrderType("Pucharse")

    End Sub

    Private Sub MenuItemPanhuo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPanhuo.Click
        ChangeDefaultOrderType("PanHuo")
    End Sub
    ''' <summary>
    ''' Creates a remote stock-count document. After a Yes from the employee dialog it inserts one
    ''' Purchase header and reads back its identity. It then builds one batch of line inserts from
    ''' the grid and sends it in a single call. The success message appears only if that batch
    ''' returns a numeric result. Any exception is shown as an error message.
    ''' </summary>
    Private Sub SavePanHuo()

        'PDA-机器名
        Dim cliente As String = "PDA-"
        Try
            ' If the host name lookup fails, the prefix stays "PDA-" alone.
            cliente += System.Net.Dns.GetHostName()
        Catch ex As Exception

        End Try
        '-----------------------------------------------------
        Dim remark As String = ""
        ' Only DialogResult.Yes continues; any other result returns before anything is sent.
        If FormRemoteSelectEmploye.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            EmployeeID = FormRemoteSelectEmploye.ComboBox1.SelectedValue
            remark = "盘点 " & cliente & "  " & Now() & FormRemoteSelectEmploye.TextBoxRemark.Text
        Else
            Return
        End If
        '-------------------------------------------------------
        Try

            Dim SupplierID As Integer = 1
            Dim i As Integer = 0
            Dim OrderID As Integer = 0

            '--------------------------------------------
            Dim SubTotal As Double = 0
            Try
                ' Implicit conversion of the label text; if it fails, SubTotal stays 0 and 0 is
                ' sent.
                SubTotal = LabelTotal.Text
            Catch ex As Exception
            End Try
            Dim SubTotalStr As String = SubTotal.ToString
            Try
                ' Turns a decimal comma into a dot so the SQL literal parses, e.g. 12.5 shown as
                ' "12,5" under a comma culture becomes "12.5".
                SubTotalStr = SubTotal.ToString.Replace(",", ".")
            Catch ex As Exception
            End Try
            '--------------------------------------------------
            Dim OrderdateStr As String = Now.ToString
            Dim requiredDate As String = Now.ToString

            Try
                ' OrderDate is year-month-day with no leading zeros. requiredDate adds hour and
                ' minute but is not used in the Purchase insert.
                OrderdateStr = Format(Now, "yyyy-M-d")
                requiredDate = Format(Now, "yyyy-M-d H:mm")

            Catch ex As Exception
            End Try
            '-----------------------------Imprimido-----------------------

            Dim statusCancel As String = "打单机器名"
            ' statusPagado fills the Final column and statusDelete fills Status, as the insert
            ' below orders them. statusCancel and paymode are not written by this routine.
            Dim statusPagado As String = "0"
            Dim statusDelete As String = "服务中"


            Dim paymode As String = "Cash"
            ' SupplierID is fixed at 1, and single quotes in the remark are doubled. The trailing
            ' select scope_identity returns the new header's identity, which is converted to
            ' Integer and used as OrderID for every line.
            Dim sql As String = "INSERT INTO [Purchase] ([SupplierID], [EmployeeID], [OrderDate],  [Final], [Status], [SubTotal] , [Remark]) VALUES ( " & _
            SupplierID & "," & EmployeeID & ",'" & OrderdateStr & "','" & statusPagado & "','" & statusDelete & "'," & SubTotalStr & ",N'" & remark.Replace("'", "''") & "'); select scope_identity()"
            OrderID = SQL_quiry1(sql, True)
            '-----------------------------------------------------------
            ProgressBar1.Maximum = rowCount - 1
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            Dim ProductID As Integer = 1
            Dim UserCode As String = ""
            Dim ProductName As String = ""
            Dim ProductBarCode As String = ""
            Dim UnitPrice As Double = 0.0
            Dim UnitPricePurchase As Double = 0.0
            Dim QuantityPerproduct As Double = 1.0
            Dim Discount As Double = 0.0
            Dim Quantity As Integer = 0

            Dim Quantity2nd As Integer = 1
            Dim QuantityPerUnit As Integer = 1
            Dim Bultos2nd As Integer = 1
            Dim Bultos As Integer = 1

            Dim everydetails As String = ""

            ' Progress uses i / Math.Max(rowCount - 1, 1) * 100. For example, with 5 rows, i = 2
            ' gives 50%. With a single row the divisor stays 1, so 0 / 0 never occurs.
            For i = 0 To rowCount - 1
                StatusBar1.Text = "发送" & CInt(i / Math.Max(rowCount - 1, 1) * 100) & "%"
                ProgressBar1.Value = i

                ProductID = DataGridOrderDetails.Item(i, 4)
                Try
                    ' Column 0 is the same value read into UserCode below. If the conversion
                    ' throws, ProductBarCode keeps its previous row's value.
                    ProductBarCode = DataGridOrderDetails.Item(i, 0)

                Catch ex As Exception
                End Try
                UserCode = DataGridOrderDetails.Item(i, 0)
                ProductName = DataGridOrderDetails.Item(i, 1)
                QuantityPerproduct = DataGridOrderDetails.Item(i, 2)
                UnitPrice = DataGridOrderDetails.Item(i, 3)

                ' Values are matched to columns by position. The grid quantity lands in
                ' [Quantity], while [Discount] receives the 0 in Quantity and [Tax] receives
                ' Discount (0). The Quantity2nd, QuantityPerUnit and Bultos variables all send 1.
                ' Quotes in UserCode are doubled, but in ProductName they are removed, e.g.
                ' "Kid's" becomes "Kids".
                sql = everydetails & "INSERT INTO [Purchase Details] ([OrderID], [ProductID], [UserCode], [ProductName], [UnitPrice], [Discount],[Quantity],[QuantityPerUnit2nd],[QuantityPerUnit],[Bultos2nd],[Bultos] ,[Tax] ) VALUES (" & _
                OrderID & ",'" & ProductID & "','" & UserCode.Replace("'", "''") & "',N'" & ProductName.Replace("'", "") & "'," & UnitPrice.ToString.Replace(",", ".") & "," & Quantity & "," & QuantityPerproduct.ToString.Replace(",", ".") & "," & Quantity2nd & "," & QuantityPerUnit & "," & Bultos2nd & "," & Bultos & "," & Discount & ");"

                ' Each pass prepends everything built so far, so after 3 rows the string holds 3
                ' INSERT statements in grid order and nothing is sent until the loop ends.
                everydetails = sql
            Next
            ProgressBar1.Visible = False
            ' The whole batch plus a closing select scope_identity goes out in one call. A
            ' non-numeric result skips the confirmation silently.
            If IsNumeric(SQL_quiry1(everydetails & "select scope_identity()", True)) Then
                MsgBox("生成远端盘点单完成" & vbCrLf & vbCrLf & "单据编号: " & OrderID)
            End If
        Catch ex As Exception
            MsgBox("添加订单遇到错误,请检查远端主机是否连线." & ex.Message)
        End Try

        '-----------------------------------------------

    End Sub
    ''' <summary>
    ''' Same steps as SavePanHuo, writing the same Purchase and Purchase Details tables. The
    ''' differences are the purchase remark prefix and a fixed "PDA" client tag with no host name
    ''' lookup.
    ''' </summary>
    Private Sub SavePurchase()
        'PDA-机器名
        Dim cliente As String = "PDA"
        '-----------------------------------------------------
        Dim remark As String = ""
        If FormRemoteSelectEmploye.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            EmployeeID = FormRemoteSelectEmploye.ComboBox1.SelectedValue
            remark = "进货 " & cliente & "  " & Now() & FormRemoteSelectEmploye.TextBoxRemark.Text
        Else
            Return
        End If
        '-------------------------------------------------------
        Try

            Dim SupplierID As Integer = 1
            Dim i As Integer = 0
            Dim OrderID As Integer = 0

            '--------------------------------------------
            Dim SubTotal As Double = 0
            Try
                SubTotal = LabelTotal.Text
            Catch ex As Exception
            End Try
            Dim SubTotalStr As String = SubTotal.ToString
            Try
                SubTotalStr = SubTotal.ToString.Replace(",", ".")
            Catch ex As Exception
            End Try
            '--------------------------------------------------
            Dim OrderdateStr As String = Now.ToString
            Dim requiredDate As String = Now.ToString

            Try
                OrderdateStr = Format(Now, "yyyy-M-d")
                requiredDate = Format(Now, "yyyy-M-d H:mm")

            Catch ex As Exception
            End Try
            '-----------------------------Imprimido-----------------------

            Dim statusCancel As String = "打单机器名"
            Dim statusPagado As String = "0"
            Dim statusDelete As String = "服务中"


            Dim paymode As String = "Cash"
            Dim sql As String = "INSERT INTO [Purchase] ([SupplierID], [EmployeeID], [OrderDate],  [Final], [Status], [SubTotal] , [Remark]) VALUES ( " & _
            SupplierID & "," & EmployeeID & ",'" & OrderdateStr & "','" & statusPagado & "','" & statusDelete & "'," & SubTotalStr & ",N'" & remark.Replace("'", "''") & "'); select scope_identity()"
            OrderID = SQL_quiry1(sql, True)
            '-----------------------------------------------------------
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            ' Here the bar's Maximum is set after Value is reset; with at least one row, Value 0
            ' stays within range.
            ProgressBar1.Maximum = rowCount - 1
            Dim ProductID As Integer = 1
            Dim UserCode As String = ""
            Dim ProductName As String = ""
            Dim ProductBarCode As String = ""
            Dim UnitPrice As Double = 0.0
            Dim UnitPricePurchase As Double = 0.0
            Dim QuantityPerproduct As Double = 1.0
            Dim Discount As Double = 0.0
            Dim Quantity As Integer = 0

            Dim Quantity2nd As Integer = 1
            Dim QuantityPerUnit As Integer = 1
            Dim Bultos2nd As Integer = 1
            Dim Bultos As Integer = 1

            Dim everydetails As String = ""

            For i = 0 To rowCount - 1
                StatusBar1.Text = "发送" & CInt(i / Math.Max(rowCount - 1, 1) * 100) & "%"
                ProgressBar1.Value = i

                ProductID = DataGridOrderDetails.Item(i, 4)
                Try
                    ProductBarCode = DataGridOrderDetails.Item(i, 0)

                Catch ex As Exception
                End Try
                UserCode = DataGridOrderDetails.Item(i, 0)
                ProductName = DataGridOrderDetails.Item(i, 1)
                QuantityPerproduct = DataGridOrderDetails.Item(i, 2)
                UnitPrice = DataGridOrderDetails.Item(i, 3)
                sql = everydetails & "INSERT INTO [Purchase Details] ([OrderID], [ProductID], [UserCode], [ProductName], [UnitPrice], [Discount],[Quantity],[QuantityPerUnit2nd],[QuantityPerUnit],[Bultos2nd],[Bultos] ,[Tax] ) VALUES (" & _
                OrderID & ",'" & ProductID & "','" & UserCode.Replace("'", "''") & "',N'" & ProductName.Replace("'", "") & "'," & UnitPrice.ToString.Replace(",", ".") & "," & Quantity & "," & QuantityPerproduct.ToString.Replace(",", ".") & "," & Quantity2nd & "," & QuantityPerUnit & "," & Bultos2nd & "," & Bultos & "," & Discount & ");"

                everydetails = sql
            Next
            ProgressBar1.Visible = False
            ' As in SavePanHuo, the confirmation appears only when the batched line inserts return
            ' a numeric result.
            If IsNumeric(SQL_quiry1(everydetails & "select scope_identity()", True)) Then
                MsgBox("生成远端进货单完成" & vbCrLf & vbCrLf & "单据编号: " & OrderID)
            End If
        Catch ex As Exception
            MsgBox("添加订单遇到错误,请检查远端主机是否连线." & ex.Message)
        End Try

        '-----------------------------------------------

    End Sub
    ''' <summary>
    ''' Creates a remote sale in Orders and Order Details. It needs Yes from both the employee
    ''' dialog and the customer dialog; either No returns before anything is sent. The header and
    ''' line batch are then sent as in SavePanHuo.
    ''' </summary>
    Private Sub SaveOrders()

        Dim cliente As String = "PDA"

        '-----------------------------------------------------
        Dim remark As String = ""
        Dim customerID As Integer = 1
        If FormRemoteSelectEmploye.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            EmployeeID = FormRemoteSelectEmploye.ComboBox1.SelectedValue
            remark = "销售 " & cliente & "  " & Now() & FormRemoteSelectEmploye.TextBoxRemark.Text
        Else
            Return
        End If
        '-------------------------------------------------------
        If FormRemoteSelectCustomer.ShowDialog() = Windows.Forms.DialogResult.Yes Then

            'if not a valid texby client will change it to 1
            If FormRemoteSelectCustomer.LabelCID.Text.Length > 0 Then
                ' customerID stays 1 unless LabelCID holds a number, e.g. "" or "abc" keeps 1,
                ' "25" gives 25.
                If IsNumeric(FormRemoteSelectCustomer.LabelCID.Text) Then

                    customerID = FormRemoteSelectCustomer.LabelCID.Text

                End If

            End If

        Else
            Return

        End If
        '---------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------


        '---------------------------------------------------------------------------------------

        Try

            Dim i As Integer = 0
            Dim OrderID As Integer = 0

            '--------------------------------------------
            Dim SubTotal As Double = 0
            Try
                SubTotal = LabelTotal.Text
            Catch ex As Exception
            End Try
            Dim SubTotalStr As String = SubTotal.ToString
            Try
                SubTotalStr = SubTotal.ToString.Replace(",", ".")
            Catch ex As Exception
            End Try
            '--------------------------------------------------
            Dim OrderdateStr As String = Now.ToString
            Dim requiredDate As String = Now.ToString
            Try
                OrderdateStr = Format(Now, "yyyy-M-d")
                requiredDate = Format(Now, "yyyy-M-d H:mm")

            Catch ex As Exception
            End Try
            '-----------------------------Imprimido-----------------------

            Dim statusCancel As String = "打单机器名"
            Dim statusPagado As String = "0"
            Dim statusDelete As String = "服务中"

            Dim shipName As String = ""
            Dim shipCedula As Integer = 0
            ' The string "0" is converted implicitly, so facturaID is 0.
            Dim facturaID As Integer = "0"

            'Discount
            Dim orderDiscount As Double = 0
            Dim valueAddTax As Double = 0.0
            Dim taxInclude As Boolean = True
            Dim taxC As Double = 0.0
            Dim receivd As Double = 0
            Dim profits As Double = 0.0
            Dim priceBase As Double = 0.0
            Dim priceIncTax As Double = 0.0
            Dim attachTax As Double = 0.0

            Dim Cash As Double = 0.0
            Dim VISA As Double = 0.0
            Dim PayOthers As Double = 0.0
            Dim shipPostalCode As Integer = 0
            Dim discountTotal As Double = 0.0
            Dim sql As String = ""

            ' Values are matched to columns by position: AlbaranID gets shipCedula (0), ShipName
            ' gets orderDiscount as '0', ShipAddress gets statusCancel, PayMode gets the empty
            ' shipName, and TaxInclude gets the Boolean as the text 'True'. SubTotal and
            ' ShipPostalCode are quoted. There is no semicolon before select scope_identity; it
            ' runs as a second statement returning the new OrderID.
            sql = "INSERT INTO [Orders] ([CustomerID], [EmployeeID], [OrderDate],  [Final], [Status],  [FacturaID], [AlbaranID], [RequiredDate],  [ShipName], [ShipAddress],   [Remark],  [SubTotal], [ValueAddTax], [Receivd], [PayMode], [Cash], [VISA],  [PayOthers], [TaxInclude],  [Profits], [TaxC], [PriceBase],  [PriceIncTax], [AttachTax],[ShipPostalCode],[Discount]) VALUES ( " & _
          customerID & "," & EmployeeID & ",'" & OrderdateStr & "','" & statusPagado & "',N'" & statusDelete & "'," & _
          facturaID & "," & shipCedula & ",'" & requiredDate & "','" & orderDiscount & "','" & statusCancel & "',N'" & remark.Replace("'", "''") & "','" & SubTotalStr & "'," & _
          valueAddTax & "," & receivd & ",'" & shipName & "'," & Cash & "," & VISA & "," & PayOthers & ",'" & taxInclude & "'," & profits & "," & taxC & "," & priceBase & "," & _
          priceIncTax & "," & _
          attachTax & ",'" & shipPostalCode & "'," & discountTotal & ") select scope_identity()"
            OrderID = SQL_quiry1(sql, True)
            '-----------------------------------------------------------
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            ProgressBar1.Maximum = rowCount - 1
            Dim ProductID As Integer = 1
            Dim UserCode As String = ""
            Dim ProductName As String = ""
            Dim ProductBarCode As String = ""
            Dim UnitPrice As Double = 0.0
            Dim UnitPricePurchase As Double = 0.0
            Dim QuantityPerproduct As Double = 1.0
            Dim Discount As Double = 0.0
            Dim Quantity As Integer = 0

            Dim Quantity2nd As Integer = 1
            Dim QuantityPerUnit As Integer = 1
            Dim Bultos2nd As Integer = 1
            Dim Bultos As Integer = 1

            Dim everydetails As String = ""

            For i = 0 To rowCount - 1
                StatusBar1.Text = "发送" & CInt(i / Math.Max(rowCount - 1, 1) * 100) & "%"
                ProgressBar1.Value = i

                ProductID = DataGridOrderDetails.Item(i, 4)
                Try
                    ProductBarCode = DataGridOrderDetails.Item(i, 0)

                Catch ex As Exception
                End Try
                UserCode = DataGridOrderDetails.Item(i, 0)
                ProductName = DataGridOrderDetails.Item(i, 1)
                QuantityPerproduct = DataGridOrderDetails.Item(i, 2)
                UnitPrice = DataGridOrderDetails.Item(i, 3)
                ' Unlike the purchase lines, ProductID is unquoted and BarCode is filled from
                ' column 0, the same value as UserCode. UnitPricePuchase gets 0 and TaxC gets a
                ' literal 0. As before, [Discount] receives Quantity (0), [Quantity] receives the
                ' grid quantity and [Tax] receives Discount (0).
                sql = everydetails & "INSERT INTO [Order Details] ([OrderID], [ProductID], [BarCode], [UserCode], [ProductName], [UnitPricePuchase], [UnitPrice], [Discount],[Quantity],[QuantityPerUnit2nd],[QuantityPerUnit],[Bultos2nd],[Bultos] ,[Tax], [TaxC] ) VALUES (" & _
                OrderID & "," & ProductID & ",'" & ProductBarCode.Replace("'", "''") & "','" & UserCode.Replace("'", "''") & "',N'" & ProductName.Replace("'", "") & "'," & UnitPricePurchase & "," & UnitPrice.ToString.Replace(",", ".") & "," & Quantity & "," & QuantityPerproduct.ToString.Replace(",", ".") & "," & Quantity2nd & "," & QuantityPerUnit & "," & Bultos2nd & "," & Bultos & "," & Discount & ",0);"

                everydetails = sql
            Next
            ProgressBar1.Visible = False
            ' Confirmation depends on the batch returning a numeric value; exceptions from either
            ' call land in the Catch below.
            If IsNumeric(SQL_quiry1(everydetails & "select scope_identity()", True)) Then
                MsgBox("生成远端销售单完成" & vbCrLf & vbCrLf & "单据编号: " & OrderID)
            End If
        Catch ex As Exception
            MsgBox("添加订单遇到错误,请检查远端主机是否连线." & ex.Message)
        End Try

        '-----------------------------------------------

    End Sub
  
  
    ''' <summary>
    ''' Changes the shown employee and EmployeeID. Each save routine asks again and overwrites
    ''' EmployeeID when its own dialog returns Yes.
    ''' </summary>
    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        If FormRemoteSelectEmploye.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            LinkLabel1.Text = FormRemoteSelectEmploye.ComboBox1.Text
            EmployeeID = FormRemoteSelectEmploye.ComboBox1.SelectedValue
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' With OID = 0 every local order and line is deleted; otherwise only the chosen one, after
    ''' which OID is reset to 0. loadOrderID then picks the newest remaining order, or leaves OID at
    ''' 0 when none remain.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        '询问是否删除单据
        If MsgBox("删除单据吗?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If OID = 0 Then
                SQL_quiryLocal("delete Orders ", False)
                SQL_quiryLocal("delete OrderDetails", False)
            Else
                SQL_quiryLocal("delete Orders  where OrderID=" & OID, False)
                SQL_quiryLocal("delete OrderDetails where OrderID=" & OID, False)
                OID = 0
            End If
            loadOrderID()
            LoadOrderDetails()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOID.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Picking an item alone does not change OID; this button applies the picker's value and
    ''' reloads the grid.
    ''' </summary>
    Private Sub Button6_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' And evaluates both tests; both must hold, so a selected item with blank text is ignored.
        If Not ComboBoxOID.SelectedIndex = -1 And Not ComboBoxOID.Text.Length = 0 Then

            OID = ComboBoxOID.SelectedValue
            LoadOrderDetails()

        End If

    End Sub

    ''' <summary>
    ''' Deletes only lines. Order headers stay, so the picker keeps listing them, unlike
    ''' ButtonDelete.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If MsgBox("清空购物车吗?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            ' As the cart shows them: the chosen order's lines, or all lines when none is chosen.
            If OID = 0 Then
                SQL_quiryLocal("delete OrderDetails", False)
            Else
                SQL_quiryLocal("delete OrderDetails where OrderID=" & OID, False)
            End If

            LoadOrderDetails()
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reused across clicks; its DataSource is reassigned to whatever the grid currently shows
    ''' before each dialog opens.
    ''' </summary>
    Private OrderDetailsBindingSource As New BindingSource

    Private Sub DataGridOrderDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridOrderDetails.Click
        ' The line's dialogs edit the grid's updatable result set, so a change is in OrderDetails.
        OrderDetailsBindingSource.DataSource = DataGridOrderDetails.DataSource
        ' Positions on the tapped row so the dialog opens on that line. Neither the grid nor
        ' LabelTotal is reloaded afterwards, so the total changes only after Refresh or another
        ' reload.
        OrderDetailsBindingSource.Position = DataGridOrderDetails.CurrentRowIndex
        OrderDetails1SummaryViewDialog.Instance(OrderDetailsBindingSource).ShowDialog()
    End Sub


End Class
