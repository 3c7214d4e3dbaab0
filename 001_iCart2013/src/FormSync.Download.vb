' Connects the sync form to a remote SQL Server, lists its databases and user tables, shows query
' results in DataGridViewSQLResult, and copies the remote Products rows into the local database.
' connectSQlserver gets a connection string from sql and stores it in CusConnStr, which tablename,
' dbname and the product download then connect with. A download starts in UpdateProductsInit,
' which loads the rows into the grid on the form thread, empties the local Products table and
' starts UpdateProducts on a worker thread. The worker reports progress only through
' ProgressBarLocation. TimerRefresh_Tick_1 polls that value, ends the run when it equals
' AddNumber, and compares the local row count with the remote one.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports Microsoft.WindowsCE.Forms

Partial Public Class FormSync
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the connection string through sql and treats a result of "F" as failure. Otherwise it
    ''' rewrites the server box in host,port,database form, enables the download controls and
    ''' reloads the table list. With save_constr True it also stores the settings and replaces the
    ''' shared ConPublic connection. ButtonTest_Click passes False, so a test connects without
    ''' saving anything.
    ''' </summary>
    Private Sub connectSQlserver(ByVal save_constr As Boolean)
        Cursor.Current = Cursors.WaitCursor
        StatusBar1.Text = "正在连接..."
        ' DoEvents lets the status text paint before the blocking connect.
        Application.DoEvents()

        ServerName = ComboBoxServerName.Text

        ' An empty database box gets the default name plus the refresh sentinel. Selecting index 0
        ' fires ComboBoxDBname_SelectedIndexChanged, but the selected text is not the sentinel, so
        ' no database list is loaded.
        If ComboBoxDBname.Text.Length = 0 Then
            ComboBoxDBname.Items.Clear()
            ComboBoxDBname.Items.Add("ds_shop")
            ComboBoxDBname.Items.Add("刷新")
            ComboBoxDBname.SelectedIndex = 0
        End If
        DB_nameD = ComboBoxDBname.Text

        Dim strConnection As String
        strConnection = sql(ComboBoxServerName.Text, False, ComboBoxDBname.Text)
        If strConnection <> "F" Then
            Dim serverHost As String = ComboBoxServerName.Text
            Dim port As String = My_Settings_RemotePort
            Dim databaseName As String = "ds_shop"

            ' Splits "host,port,database": for "srv,1433,shop2", serverHost becomes "srv", port
            ' "1433" and databaseName "shop2". With one comma only the port is taken and the
            ' database stays "ds_shop". With no comma the port comes from My_Settings_RemotePort.
            ' A comma at index 0 is not taken as a separator, because the test is > 0.
            If serverHost.IndexOf(",") > 0 Then
                port = serverHost.Substring(serverHost.IndexOf(",") + 1, serverHost.Length - serverHost.IndexOf(",") - 1)
                If port.IndexOf(",") > 0 Then
                    databaseName = port.Substring(port.IndexOf(",") + 1, port.Length - port.IndexOf(",") - 1)
                    port = port.Substring(0, port.IndexOf(","))
                End If
                serverHost = serverHost.Substring(0, serverHost.IndexOf(","))
            End If

            ' A database chosen in its own box overrides the one in the server text, except the
            ' default name, which never overrides.
            If ComboBoxDBname.Text.Length > 0 Then
                If ComboBoxDBname.Text <> "ds_shop" Then
                    databaseName = ComboBoxDBname.Text
                End If
            End If

            ' The box is rewritten in full three-part form, so saved settings and later connects
            ' see the same layout even if only a host was typed.
            ComboBoxServerName.Text = serverHost & "," & port & "," & databaseName

            ' CusConnStr is what tablename, dbname and the new ConPublic all connect with.
            CusConnStr = strConnection
            ButtonSaveStr.Enabled = True
            MenuItemUpdateRecord.Enabled = True
            ButtonUpdateRecord.Enabled = True
            If My_Settings_Language = "es-ES" Then
                StatusBar1.Text = Format(Now, "hh:mm:ss") & "　conectado correctamente"
            Else
                StatusBar1.Text = Format(Now, "hh:mm:ss") & "　成功连接"
            End If
            Application.DoEvents()

            If save_constr Then
                SetSettings("DB_name", ComboBoxDBname.Text)
                SetSettings("CusConnectionString", ComboBoxServerName.Text)
                CusConnectionString1 = ComboBoxServerName.Text

                ' ConPublic is rebuilt from the new string whether it was missing, closed or open;
                ' an open one is closed first. In any other state it is kept, and RemoteOnline is
                ' left unchanged.
                If ConPublic Is Nothing Then
                    ConPublic = New SqlConnection(CusConnStr)
                    ConPublic.Open()
                    RemoteOnline = 1
                ElseIf ConPublic.State = ConnectionState.Closed Then
                    ConPublic = New SqlConnection(CusConnStr)
                    ConPublic.Open()
                    RemoteOnline = 1
                ElseIf ConPublic.State = ConnectionState.Open Then
                    ConPublic.Close()
                    ConPublic = New SqlConnection(CusConnStr)
                    ConPublic.Open()
                    RemoteOnline = 1
                End If
                If My_Settings_Language = "es-ES" Then
                    StatusBar1.Text = Format(Now, "hh:mm:ss") & "　guadardo"
                Else
                    StatusBar1.Text = Format(Now, "hh:mm:ss") & "　保存设置"
                End If
            End If

            ComboBoxTbName.Items.Clear()
            ' Clearing first means a failing table query leaves the box empty instead of showing
            ' the previous server's tables.
            tablename(ComboBoxServerName.Text, False)
        Else
            If My_Settings_Language = "es-ES" Then
                StatusBar1.Text = Format(Now, "hh:mm:ss") & "　连接错误"
            Else
                StatusBar1.Text = Format(Now, "hh:mm:ss") & "　连接错误"
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills ComboBoxTbName with the user tables (XType 'U') of the database named in
    ''' ComboBoxDBname, sorted by name, over a fresh connection on CusConnStr. The name is
    ''' bracket-quoted with any ] doubled, so a]b becomes [a]]b]. Errors go to a message box and
    ''' leave the box filled only as far as the read got.
    ''' </summary>
    Private Sub tablename(ByVal ip As String, Optional ByVal showdrow As Boolean = True)
        Dim conkey_list As SqlConnection = Nothing
        Try

            Cursor.Current = Cursors.WaitCursor
            Dim sqlkey_list As SqlCommand = Nothing
            Dim reskey_list As SqlDataReader
            conkey_list = New SqlConnection(CusConnStr)
            sqlkey_list = New SqlCommand("SELECT Name FROM [" & ComboBoxDBname.Text.Replace("]", "]]") & "]..SysObjects Where XType='U' ORDER BY Name ", conkey_list)
            sqlkey_list.CommandType = CommandType.Text
            conkey_list.Open()
            reskey_list = sqlkey_list.ExecuteReader
            ComboBoxTbName.Items.Clear()
            While reskey_list.Read
                ' Selecting one of these names runs ComboBoxTbName_SelectedIndexChanged, which
                ' shows that table's rows through sql_tb.
                ComboBoxTbName.Items.Add(reskey_list.Item("Name"))
            End While
            reskey_list.Close()
            conkey_list.Close()
        Catch ex As Exception
            If conkey_list IsNot Nothing Then conkey_list.Close()
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Appends the server's databases, as returned by the sp_Databases procedure, to
    ''' ComboBoxDBname, skipping master, model, msdb and tempdb. Callers clear the box first. When
    ''' the refresh sentinel is added, it comes after the first database is selected, so it is the
    ''' last item and never the initial selection.
    ''' </summary>
    Private Sub dbname(ByVal ip As String)

        Cursor.Current = Cursors.WaitCursor


        Dim conkey_list As SqlConnection = Nothing
        Try
            Dim sqlkey_list As SqlCommand = Nothing
            Dim reskey_list As SqlDataReader
            conkey_list = New SqlConnection(CusConnStr)
            sqlkey_list = New SqlCommand("sp_Databases", conkey_list)
            sqlkey_list.CommandType = CommandType.StoredProcedure
            conkey_list.Open()
            reskey_list = sqlkey_list.ExecuteReader
            While reskey_list.Read
                System.Diagnostics.Trace.WriteLine(String.Format("Name {0} Size {1}", reskey_list.Item("Database_Name"), reskey_list.Item("Database_Size")))
                If reskey_list.Item("Database_Name") <> "master" And reskey_list.Item("Database_Name") <> "model" And reskey_list.Item("Database_Name") <> "msdb" And reskey_list.Item("Database_Name") <> "tempdb" Then
                    ComboBoxDBname.Items.Add(reskey_list.Item("Database_Name"))
                End If
            End While
            ' Setting index 0 fires ComboBoxDBname_SelectedIndexChanged with a database name, so
            ' no reload loop starts. If no user database came back, the assignment throws and the
            ' empty catch skips the Add, which leaves the box without the sentinel.
            Try
                ComboBoxDBname.SelectedIndex = 0
                ComboBoxDBname.Items.Add("刷新")
            Catch ex As Exception
            End Try

            reskey_list.Close()
            conkey_list.Close()
        Catch ex As Exception
            If conkey_list IsNot Nothing Then conkey_list.Close()
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub ComboBoxTbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTbName.SelectedIndexChanged
        ' Skips the -1 index of a box with nothing selected.
        If ComboBoxTbName.SelectedIndex <> -1 Then
            sql_tb(ComboBoxDBname.Text, "select * from [" & ComboBoxTbName.Text.Replace("]", "]]") & "]")
        End If
    End Sub

    Private Sub ButtonViewTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sql_tb(ComboBoxDBname.Text, "select * from [" & ComboBoxTbName.Text.Replace("]", "]]") & "]")
    End Sub

    ''' <summary>
    ''' Runs sqlstr against the local store when UseLocalDatas is set, or against the remote server
    ''' otherwise. It binds the result to DataGridViewSQLResult on the second tab and shows the
    ''' elapsed seconds in the title. Exceptions are swallowed, so the grid keeps whatever it showed
    ''' before.
    ''' </summary>
    Private Sub sql_tb(ByVal dbname As String, ByVal sqlstr As String)
        Dim t As Long


        ' Ticks are 100 ns units: a query taking 15,000,000 ticks shows as 1.5s after the division
        ' by 10,000,000 below.
        t = Now.Ticks


        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Try
            TabControl1.SelectedIndex = 1
            If UseLocalDatas Then
                ' The local Products table names its key PID, as the INSERT in UpdateProducts
                ' shows, so ProductID in the query text is rewritten.
                DataGridViewSQLResult.DataSource = loadTableLocal2(sqlstr.Replace("ProductID", "PID"), False, False)
            Else
                DataGridViewSQLResult.DataSource = loadTable(sqlstr, True)
            End If

        Catch ex As Exception

        End Try

        Cursor.Current = Cursors.Default
        '设置标题
        Me.Text = "远程 " & CStr((Now.Ticks - t) / 10000000) & "s " & NowMemory()

    End Sub

    ''' <summary>
    ''' Picking the refresh sentinel reloads the database list from the server. The loading label is
    ''' shown and painted with DoEvents while the query blocks. If an exception reaches this
    ''' handler, the box gets a single error entry instead.
    ''' </summary>
    Private Sub ComboBoxDBname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDBname.SelectedIndexChanged

        If ComboBoxDBname.Text = "刷新" Then
            LabelLoadDBname.Visible = True

            Application.DoEvents()
            Try
                ComboBoxDBname.Items.Clear()
                dbname(ComboBoxServerName.Text)
            Catch ex As Exception
                If My_Settings_Language = "es-ES" Then
                    ComboBoxDBname.Items.Add("conseguir información error")
                Else
                    ComboBoxDBname.Items.Add("获取信息错误")
                End If
            End Try

            LabelLoadDBname.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Reloads the database list unconditionally, the same way as the refresh entry in
    ''' ComboBoxDBname_SelectedIndexChanged.
    ''' </summary>
    Private Sub LoadDNname()
        If 1 = 1 Then
            LabelLoadDBname.Visible = True

            Application.DoEvents()
            Try
                ComboBoxDBname.Items.Clear()
                dbname(ComboBoxServerName.Text)
            Catch ex As Exception
                If My_Settings_Language = "es-ES" Then
                    ComboBoxDBname.Items.Add("conseguir información error")
                Else
                    ComboBoxDBname.Items.Add("获取信息错误")
                End If
            End Try

            LabelLoadDBname.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' This query and the other fixed ones below only display their result through sql_tb; nothing
    ''' from them is downloaded.
    ''' </summary>
    Private Sub MenuItemBH1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String
        sqlstr = "SELECT sx#,tm,na,jj,lsj FROM sys_item_info"
        sql_tb(ComboBoxDBname.Text, sqlstr)
    End Sub

    Private Sub MenuItemBH2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String
        sqlstr = "SELECT sx#,tm,na,jj,lsj FROM t_item_info"
        sql_tb(ComboBoxDBname.Text, sqlstr)
    End Sub

    Private Sub MenuItemGW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String

        sqlstr = "SELECT ptype.UserCode, ptype.BarCode, ptype.FullName, ptype.recPrice, " _
        & "ptype.preprice1, ptype.UnitRate1, ptype.UnitRate2, GoodsStocks.Qty, " _
        & "ptype.preprice2, ptype.discount1, ptype.Comment, ptype.preprice3, " _
        & "ptype.preprice4, ptype.iva, ptype.req " _
        & "FROM ptype LEFT OUTER JOIN " _
        & "GoodsStocks ON ptype.typeId = GoodsStocks.PtypeId"

        sql_tb(ComboBoxDBname.Text, sqlstr)
    End Sub

    Private Sub MenuItemGW_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String

        ' Fax is selected three more times under distinct aliases, so each grid column gets its
        ' own name.
        sqlstr = "SELECT FullName, Person, TaxNumber, Area, Fax, Fax AS Expr1, PostCode, " _
        & "TelAndAddress, EMail, Fax AS Expr2, Fax AS Expr3, Comment, typeId " _
        & " FROM btype"

        sql_tb(ComboBoxDBname.Text, sqlstr)
    End Sub

    Private Sub MenuItemDS_p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlstr As String
        sqlstr = "SELECT *  FROM Products"
        sql_tb(ComboBoxDBname.Text, sqlstr)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FormDbViewerMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.Up) Then
        End If
        If (e.KeyCode = Keys.Down) Then

        End If
        If (e.KeyCode = Keys.Left) Then

        End If
        If (e.KeyCode = Keys.Right) Then
        End If
        If (e.KeyCode = Keys.Enter) Then
        End If

    End Sub

    Private Sub DataGridViewSQLResult_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewSQLResult.CurrentCellChanged
        Try

        Catch ex As Exception

        End Try
    End Sub


    Private Sub MenuItem12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Mono's Application.Exit closes every window but leaves Application.Run waiting, so the
        ' program is ended here once no window (FormMain's exit question) cancels the exit.
        Dim args As New System.ComponentModel.CancelEventArgs
        Application.Exit(args)
        If Not args.Cancel Then Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' Both this menu item and ButtonUpdateRecord start the same download. connectSQlserver enables
    ''' ButtonUpdateRecord only after a successful connect.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateProductsInit()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateRecord.Click
        UpdateProductsInit()
    End Sub

    ''' <summary>
    ''' Starts a product download. It counts the remote products and loads seven columns into the
    ''' grid, ordered by UserCode. It then deletes the local Products rows and hands the copy to
    ''' UpdateProducts on a worker thread. UpdateProducts reads the columns by index 0 to 6 in this
    ''' SELECT's order, so both lists must change together. If the count is not numeric, nothing is
    ''' loaded or deleted.
    ''' </summary>
    Private Sub UpdateProductsInit()
        ' sw is read by TimerRefresh_Tick_1 for the elapsed time and stopped there when the copy
        ' ends.
        sw = Stopwatch.StartNew
        ProgressBarLocation = 0
        ProgressBarLoadProducts.Value = 0
        ProgressBarLoadProducts.Visible = True
        Cursor.Current = Cursors.WaitCursor

        Me.Text = "远程" & NowMemory()


        StatusBar1.Text = "查询商品信息..."
        TabControl1.SelectedIndex = 1

        Application.DoEvents()

        Dim ProductCount As String
        ProductCount = SQL_quiry1("select count(ProductID) as pcount from Products", True)

        Try
            ' On a device, more than 500 rows with an image only produce a warning; the download
            ' still goes on. A count that CInt cannot convert ends in the empty catch.
            If IsMobileDevice AndAlso CInt(SQL_quiry1("select count(ProductID) as pcount from Products Where Image  is not null", True)) > 500 Then
                MsgBox("由于源数据图片太多，建议使用桌面版导出数据，在PDA上处理会耗时较长。")
            End If
        Catch ex As Exception

        End Try

        StatusBar1.Text = "读取信息中,商品:" & ProductCount
        Application.DoEvents()
        If IsNumeric(ProductCount) Then
            ' The bar counts hundreds of rows: 2,350 products give 23.5, which becomes 24 when
            ' assigned to the integer Maximum. The timer divides ProgressBarLocation by 100 the
            ' same way.
            ProgressBarLoadProducts.Maximum = CDbl(ProductCount) / 100
            ' AddNumber is the expected row total: the worker's loop bound and the value that ends
            ' the timer.
            AddNumber = CInt(ProductCount)

            Dim sql As String = "SELECT  ProductID, BarCode, UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock  FROM Products  ORDER BY UserCode"



            Try
                TabControl1.SelectedIndex = 1
                If UseLocalDatas Then
                    DataGridViewSQLResult.DataSource = loadTableLocal2(sql.Replace("ProductID", "PID"), False, False)
                Else
                    DataGridViewSQLResult.DataSource = loadTable(sql, True)
                End If
            Catch ex As Exception
                ' Rows left from an earlier view are no products: the empty grid ends below in the
                ' error status.
                DataGridViewSQLResult.DataSource = Nothing
            End Try

            StatusBar1.Text = "商品信息下载完毕...清除本地数据..."
            Application.DoEvents()
            Me.Text = "远程" & NowMemory()

            Application.DoEvents()
            Cursor.Current = Cursors.Default
            Try
                ' The first cell must hold a numeric product ID before anything local is deleted.
                ' An empty grid makes Item throw, which ends in the error status without touching
                ' the local data.
                If IsNumeric(DataGridViewSQLResult.Item(0, 0)) Then
                    ' localPtable2 is cleared together with the local rows it was built from.
                    localPtable2 = Nothing
                    SQL_quiryLocal("delete Products", False)
                    StatusBar1.Text = "保存商品信息到PDA..."
                    Me.Text = "远程" & NowMemory()
                    Application.DoEvents()

                    ' The timer polls ProgressBarLocation, which the worker thread advances. The
                    ' worker reads the grid row by row, so what could put other rows in it stays
                    ' off until the timer sees the end.
                    TabControl1.Enabled = False
                    MenuItem6.Enabled = False
                    MenuItemUpdateRecord.Enabled = False
                    TimerRefresh.Enabled = True
                    Dim myThread As System.Threading.Thread = New System.Threading.Thread(AddressOf Me.UpdateProducts)
                    myThread.Start()
                End If
            Catch ex As Exception
                StatusBar1.Text = "下载商品信息出错！"
                Me.Text = "远程" & NowMemory()
                ProgressBarLoadProducts.Visible = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and copies AddNumber grid rows into the local Products table, one
    ''' row per iteration. Each product's image is fetched from the remote server by barcode. On a
    ''' mobile device rows go in through an updatable SqlCe result set, with the image in column 7.
    ''' Otherwise each row becomes an INSERT text and the image is stored separately by UserCode.
    ''' The first row that throws shows a message and stops the copy.
    ''' </summary>
    Private Sub UpdateProducts()
        Try

            Dim getImage As Boolean = False
            Dim ProductCount As Integer
            ProductCount = AddNumber
            Dim cmdIn As String = ""
            Dim AddNumberTemp As Integer = 0


            For i As Integer = 0 To ProductCount - 1
                Try
                    AddNumberTemp = AddNumberTemp + 1
                    ' Progress is published every 500 rows, at i = 499, 999 and so on. Once any
                    ' image has been found, getImage stays True, so every later row publishes.
                    If AddNumberTemp = 500 Or getImage = True Then
                        AddNumberTemp = 0
                        ProgressBarLocation = i
                    End If
                    If IsMobileDevice Then

                        ' The TableDirect result set opens the whole Products table for update. It
                        ' is opened and disposed again for every row.
                        Dim ImgCmd As New SqlCeCommand("Products", ConLocal)
                        ImgCmd.CommandType = CommandType.TableDirect

                        Dim Srs As SqlCeResultSet = ImgCmd.ExecuteResultSet(ResultSetOptions.Updatable Or ResultSetOptions.Scrollable)

                        Srs.Read()
                        Dim updatableRecord As SqlCeUpdatableRecord = Srs.CreateRecord()

                        '插入商品
                        updatableRecord.SetInt32(0, DataGridViewSQLResult.Item(i, 0))
                        updatableRecord.SetString(1, DataGridViewSQLResult.Item(i, 1))
                        updatableRecord.SetString(2, DataGridViewSQLResult.Item(i, 2))
                        updatableRecord.SetString(3, DataGridViewSQLResult.Item(i, 3))
                        ' Prices pass through CDbl into SqlMoney. Ordinals 0 to 6 follow the
                        ' SELECT in UpdateProductsInit.
                        updatableRecord.SetSqlMoney(4, CDbl(DataGridViewSQLResult.Item(i, 4)))
                        updatableRecord.SetSqlMoney(5, CDbl(DataGridViewSQLResult.Item(i, 5)))
                        updatableRecord.SetInt32(6, DataGridViewSQLResult.Item(i, 6))

                        Try
                            Dim sqlcmdImg As String
                            Dim ImageStr As Byte()
                            ' The barcode goes into an N'' literal with each ' doubled, so O'Neil
                            ' becomes N'O''Neil'.
                            sqlcmdImg = "SELECT   Image FROM Products Where BarCode=N'" & DataGridViewSQLResult.Item(i, 1).ToString.Replace("'", "''") & "'"
                            ImageStr = SQL_quiryImg(sqlcmdImg)
                            ' A product without an image leaves column 7 unset. Any error while
                            ' fetching it is swallowed, so the row is still inserted.
                            If ImageStr IsNot Nothing Then
                                getImage = True
                                updatableRecord.SetSqlBinary(7, ImageStr)
                            End If

                        Catch ex As Exception
                        End Try

                        ' KeepCurrentPosition leaves the cursor where it is instead of moving it
                        ' to the new row. The set is then disposed before the next row.
                        Srs.Insert(updatableRecord, DbInsertOptions.KeepCurrentPosition)
                        Srs.Dispose()
                        ImgCmd.Dispose()

                    Else
                        ' Decimal commas are turned into points so the values parse as SQL
                        ' numbers: a price rendered as 12,50 becomes 12.50. Text columns are N''
                        ' literals with ' doubled.
                        cmdIn = "INSERT INTO Products " _
                                        & "(PID, BarCode,UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock) " _
                                        & "VALUES (" & DataGridViewSQLResult.Item(i, 0) & ",N'" & DataGridViewSQLResult.Item(i, 1).ToString.Replace("'", "''") & "',N'" _
                                        & DataGridViewSQLResult.Item(i, 2).ToString.Replace("'", "''") & "',N'" _
                                        & DataGridViewSQLResult.Item(i, 3).ToString.Replace("'", "''") & "'," _
                                        & DataGridViewSQLResult.Item(i, 4).ToString.Replace(",", ".") & "," _
                                        & DataGridViewSQLResult.Item(i, 5).ToString.Replace(",", ".") & "," _
                                        & DataGridViewSQLResult.Item(i, 6) & ");" & vbCrLf
                        Dim getErrorNum As Integer = 0
                        ' A "false" result is retried: one call plus up to 19 more, so at most 20
                        ' attempts. After that the row is given up without a message and shows up
                        ' only in the final count difference.
                        While SQL_quiryLocal(cmdIn, False).ToString = "false"
                            getErrorNum = getErrorNum + 1
                            If getErrorNum = 20 Then
                                Exit While
                            End If
                        End While

                        Dim sqlcmdImgTemp As String = "SELECT   Image FROM Products Where BarCode=N'" & DataGridViewSQLResult.Item(i, 1).ToString.Replace("'", "''") & "'"
                        Dim ImageStrT As Byte() = SQL_quiryImg(sqlcmdImgTemp)
                        If ImageStrT IsNot Nothing Then
                            ' The image is saved against the UserCode, not against the barcode it
                            ' was looked up by.
                            SQL_quirySaveImg(DataGridViewSQLResult.Item(i, 2).ToString.Replace("'", "''"), ImageStrT)
                        Else
                            ' The picture box belongs to the form's thread, not to this worker.
                            Invoke(New MethodInvoker(Sub()
                                                         PictureBoxRemote.Image = Nothing
                                                         PictureBoxRemote.Visible = False
                                                     End Sub))
                        End If
                    End If

                Catch ex As Exception
                    ' MsgBox blocks this worker, not the form. After Exit For, the full count is
                    ' still assigned to ProgressBarLocation below, so the timer finishes and
                    ' reports the missing rows.
                    MsgBox(Format(Now, "hh:mm:ss") & "[存商品错误]" & ex.Message & vbCrLf)
                    Exit For
                End Try
            Next
            ' TimerRefresh_Tick_1 waits for exactly this value. The last partial block of fewer
            ' than 500 rows is never published inside the loop, so the timer would not stop
            ' without it.
            ProgressBarLocation = ProductCount
        Catch ex As Exception
            MsgBox("错误:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the form thread while the worker copies. It moves the bar and shows elapsed time and
    ''' rows done. When ProgressBarLocation reaches AddNumber, it re-enables the controls, compares
    ''' the local product count with AddNumber and offers to open the next form.
    ''' </summary>
    Private Sub TimerRefresh_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
        ProgressBarLoadProducts.Value = ProgressBarLocation / 100
        Application.DoEvents()
        Dim swValue As String
        Dim ts As TimeSpan = sw.Elapsed
        ' Only the Minutes and Seconds parts are shown: 65 s reads 01:05, and 1 h 5 s reads 00:05.
        swValue = String.Format("{0:00}:{1:00}", ts.Minutes, ts.Seconds)
        Me.Text = "远程 " & NowMemory()
        StatusBar1.Text = "执行 " & swValue & " " & ProgressBarLocation & "/" & AddNumber

        If AddNumber = ProgressBarLocation Then
            TimerRefresh.Enabled = False
            TabControl1.Enabled = True
            MenuItem6.Enabled = True
            MenuItemUpdateRecord.Enabled = True
            ProgressBarLoadProducts.Visible = False
            ProgressBarLoadProducts.Value = 0
            StatusBar1.Text = "完成 " & swValue
            sw.Stop()
            Dim showString As String = "更新完成,按确定进入点货界面"
            Dim ProductCountL As String
            ProductCountL = SQL_quiryLocal("select count(PID) as pcount from Products", True)

            ' For 2,350 expected rows and 2,340 local ones, the message reports 10 not updated.
            If CDbl(ProductCountL) <> AddNumber Then
                showString = "更新完成,有" & AddNumber - CDbl(ProductCountL) & "个未更新，按确定进入点货界面"
            End If

            ' Yes closes this form and opens FormStock for PanHuo. Every other DefaultOrderType,
            ' listed or not, opens FormOrderPIC.
            If MsgBox(showString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                localPtable2 = Nothing
                Me.Close()
                Select Case DefaultOrderType
                    Case "PanHuo"
                        FormStock.ShowDialog()
                    Case "Pucharse"
                        FormOrderPIC.ShowDialog()
                    Case "Orders"
                        FormOrderPIC.ShowDialog()
                    Case Else
                        FormOrderPIC.ShowDialog()
                End Select
            End If
        End If

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click

        connectSQlserver(False)

    End Sub
End Class
