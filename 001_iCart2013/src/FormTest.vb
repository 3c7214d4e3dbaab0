' A Windows CE test form for product lookup and bulk loading against the Products table. Searches
' build a SELECT from the text box and check boxes and bind the result to DataGridProducts. The
' search can go through loadTable, through loadTableLocal2, or through a direct index seek. Two
' menu items delete Products and insert generated rows: one runs on the UI thread, and one runs on
' a worker thread that publishes progress in ProgressBarLocation for TimerRefresh to poll. The
' shared field sw times whichever operation last started it. The status bar shows the elapsed
' time.
Imports Microsoft.WindowsCE.Forms
Imports System.Data.SqlServerCe


Public Class FormTest

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        findProducts()
    End Sub

    ''' <summary>
    ''' Written by the Add2 worker and read by TimerRefresh_Tick; reaching AddNumber / 100 signals
    ''' that the insert is done.
    ''' </summary>
    Dim ProgressBarLocation As Integer
    Dim sw As Stopwatch
    ''' <summary>
    ''' Rows 0 to AddNumber inclusive are inserted, so 100000 gives 100001 rows and a progress
    ''' maximum of 1000.
    ''' </summary>
    Private AddNumber As Integer = 100000
    ''' <summary>
    ''' The result set of the last exact search, released when the next one replaces it.
    ''' </summary>
    Dim RSFind As SqlCeResultSet

    Private Sub findProducts()
        sw = Stopwatch.StartNew
        Cursor.Current = Cursors.WaitCursor
        ' Unbinding the grid and pumping messages lets the emptied grid and wait cursor paint
        ' before the query blocks the UI thread.
        DataGridProducts.DataSource = Nothing
        Application.DoEvents()
        Dim sqltext As String = "SELECT   BarCode as 条码, UserCode as 编号, ProductName as 商品,  UnitPrice as 价格, UnitsInStock as 库存"
        If CheckBoxFindImg.Checked Then
            sqltext &= ", Image FROM Products"
        Else
            sqltext &= " FROM Products"
        End If

        If TextBoxFind.TextLength > 0 Then
            ' Doubling single quotes keeps a typed apostrophe inside the SQL string literal; for
            ' example, O'Neil becomes O''Neil.
            Dim str_like As String = TextBoxFind.Text.Replace("'", "''")
            If CheckBoxFindMoHu.Checked Then
                ' Fuzzy mode matches the text anywhere in barcode, code or name; for example, "12"
                ' becomes '%12%'.
                str_like = "%" & str_like & "%"
                sqltext &= " where (BarCode LIKE '" & str_like & "') OR (UserCode LIKE '" & str_like & "') OR (ProductName LIKE '" & _
                str_like & "')"
            Else
                ' Without added wildcards, LIKE on BarCode matches the whole value. UserCode must
                ' equal the text, and the product name is not searched.
                sqltext &= " where (BarCode LIKE '" & str_like & "') OR (UserCode = '" & str_like & "') "
            End If

        End If

        If CheckBoxFindRemote.Checked Then
            DataGridProducts.DataSource = loadTable(sqltext.Replace("PID", "ProductID"), False)
            ' If loadTable returns Nothing, the null-conditional yields Nothing and If falls back
            ' to 0 rows.
            rowCount = If(CType(DataGridProducts.DataSource, DataTable)?.Rows.Count, 0)
        ElseIf CheckBox1.Checked Then
            Dim cmd As New SqlCeCommand
            cmd.Connection = ConLocal
            cmd.CommandType = CommandType.TableDirect
            cmd.CommandText = "Products"
            ' This path ignores sqltext and both fuzzy and image options. It seeks the Barcode1
            ' index for rows whose key matches the raw text exactly, or opens the whole table when
            ' the box is empty.
            cmd.IndexName = "Barcode1"
            If TextBoxFind.TextLength > 0 Then
                cmd.SetRange(DbRangeOptions.Match, New Object() {TextBoxFind.Text}, Nothing)
            End If
            Dim RS As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            ' The previous result set is disposed only after the new one is open, and the grid is
            ' rebound to the new view straight after.
            If RSFind IsNot Nothing Then RSFind.Dispose()
            RSFind = RS
            DataGridProducts.DataSource = RS.ResultSetView
            ' This branch and the remote one set rowCount here; the status line below reads it.
            rowCount = RS.ResultSetView.Count
        ElseIf TextBoxFind.TextLength = 0 Then
            ' With an empty search box, the second argument is True; a typed search passes False.
            DataGridProducts.DataSource = loadTableLocal2(sqltext, True, False)
        Else
            DataGridProducts.DataSource = loadTableLocal2(sqltext.Replace("ProductID", "PID"), False, False)
        End If
        StatusBar1.Text = rowCount & " 记录 " & sw.ElapsedMilliseconds.ToString & " ms" & NowMemory()
        Cursor.Current = Cursors.Default
        ' The box is cleared after each search, so the next Enter starts from empty text.
        TextBoxFind.Text = ""
    End Sub

    Private Sub TextBoxFind_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxFind.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.findProducts()
        End If
    End Sub

    Private Sub FormTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a device, the form fills the screen with no border or control box.
        If IsMobileDevice Then
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.ControlBox = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Try
            ' Columns 0 to 4 follow the aliases in the search SELECT: barcode, code, name, price,
            ' stock; an empty cell shows as empty text. Any error in this handler means the
            ' details dialog is not shown.
            If Not Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 1) Is Nothing Then
                ' The row index is saved so the image lookups below use the same row as the labels
                ' above.
                Dim j As Integer
                FormTestDetalles.条码Label1.Text = Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 0).ToString
                FormTestDetalles.编号Label1.Text = Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 1).ToString
                FormTestDetalles.商品Label1.Text = Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 2).ToString
                FormTestDetalles.售价Label1.Text = Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 3).ToString
                FormTestDetalles.库存Label1.Text = Me.DataGridProducts.Item(Me.DataGridProducts.CurrentRowIndex, 4).ToString
                j = Me.DataGridProducts.CurrentRowIndex
                Try
                    ' Column 7 is tried first for image bytes and column 5 second. A null in one
                    ' column moves to the next, and neither present hides the picture box.
                    If Me.DataGridProducts.Item(j, 7) IsNot DBNull.Value Then
                        ' The cell must hold a Byte array; any other value fails this conversion
                        ' and sends control to the Catch below.
                        Dim cols As Byte() = DataGridProducts.Item(j, 7)
                        Dim stream As New System.IO.MemoryStream(cols)
                        ' The Bitmap is decoded from the bytes in memory; bytes that are not a
                        ' readable image throw here.
                        Dim Image As New Bitmap(stream)
                        FormTestDetalles.PictureBox1.Image = Image
                        FormTestDetalles.PictureBox1.Visible = True
                    ElseIf Me.DataGridProducts.Item(j, 5) IsNot DBNull.Value Then
                        Dim cols As Byte() = DataGridProducts.Item(j, 5)
                        Dim stream As New System.IO.MemoryStream(cols)
                        Dim Image As New Bitmap(stream)
                        FormTestDetalles.PictureBox1.Image = Image
                        FormTestDetalles.PictureBox1.Visible = True
                    Else
                        FormTestDetalles.PictureBox1.Image = Nothing
                        FormTestDetalles.PictureBox1.Visible = False
                    End If
                Catch ex As Exception
                    ' If column 7 can't be read or decoded, this retries with column 5 alone. A
                    ' second failure just hides the picture box, so the dialog still opens.
                    Try
                        If Me.DataGridProducts.Item(j, 5) IsNot DBNull.Value Then
                            Dim cols As Byte() = DataGridProducts.Item(j, 5)
                            Dim stream As New System.IO.MemoryStream(cols)
                            Dim Image As New Bitmap(stream)
                            FormTestDetalles.PictureBox1.Image = Image
                            FormTestDetalles.PictureBox1.Visible = True

                        Else
                            FormTestDetalles.PictureBox1.Image = Nothing
                            FormTestDetalles.PictureBox1.Visible = False
                        End If
                    Catch exx As Exception
                        FormTestDetalles.PictureBox1.Image = Nothing
                        FormTestDetalles.PictureBox1.Visible = False
                    End Try
                End Try

                FormTestDetalles.ShowDialog()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSco.Click
        ' Only Angle90 switches back to Angle0; every other orientation, 180 and 270 included,
        ' switches to Angle90.
        If (SystemSettings.ScreenOrientation = ScreenOrientation.Angle90) Then
            SystemSettings.ScreenOrientation = ScreenOrientation.Angle0
        Else
            SystemSettings.ScreenOrientation = ScreenOrientation.Angle90
        End If
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAdd.Click

        Me.ProgressBarLoadProducts.Visible = True
        ' AddNumber / 100 gives 1000, one progress step per hundred rows.
        Me.ProgressBarLoadProducts.Maximum = Me.AddNumber / 100
        Me.ProgressBarLoadProducts.Value = 0
        sw = Stopwatch.StartNew
        ' The table is emptied first, so inserted IDs 0 to AddNumber don't collide with earlier
        ' rows.
        SQL_quiryLocal("delete Products", False)
        Cursor.Current = Cursors.WaitCursor
        Dim cmd As New SqlCeCommand("Products", ConLocal)
        cmd.CommandType = CommandType.TableDirect
        Dim RS As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
        RS.Read()
        Dim i As Integer
        For i = 0 To Me.AddNumber
            ' i / 100 is a Double and equals its rounded Integer only when i is a multiple of 100.
            ' For example, i = 300 gives 3 = 3, but i = 350 gives 3.5 ≠ 4.
            If i / 100 = CInt(i / 100) Then
                Me.ProgressBarLoadProducts.Value = i / 100
            End If
            Dim myRecord As SqlCeUpdatableRecord = RS.CreateRecord()
            ' Seven column ordinals are filled by position. For i = 42, this gives 42, "42", "42",
            ' "ProductName_42", 42, 42 and a stock of 100.
            myRecord.SetInt32(0, i)
            myRecord.SetString(1, i)
            myRecord.SetString(2, i)
            myRecord.SetString(3, "ProductName_" & i)
            myRecord.SetSqlMoney(4, i)
            myRecord.SetSqlMoney(5, i)
            myRecord.SetInt32(6, 100)

            RS.Insert(myRecord, DbInsertOptions.PositionOnInsertedRow)

        Next
        Cursor.Current = Cursors.Default
        Dim ts = sw.Elapsed
        ' Minutes, seconds and hundredths. For example, 1 min 5.437 s gives 437 / 10 = 43.7, which
        ' formats as "01:05:44".
        Dim ts2 As String = String.Format("{0:00}:{1:00}:{2:00}",
          ts.Minutes, ts.Seconds, ts.Milliseconds / 10)
        StatusBar1.Text = "执行时间:" & ts2

        ' This RS is left open because the grid reads rows through its view.
        Me.DataGridProducts.DataSource = RS.ResultSetView
        ' Both insert paths clear localPtable2 once Products has been rebuilt.
        localPtable2 = Nothing
        Me.ProgressBarLoadProducts.Visible = False
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAdd2.Click
        Me.ProgressBarLoadProducts.Visible = True
        Me.ProgressBarLocation = 0
        Me.ProgressBarLoadProducts.Maximum = Me.AddNumber / 100
        Me.ProgressBarLoadProducts.Value = 0
        sw = Stopwatch.StartNew
        ' The timer starts before the worker so progress and elapsed time show while rows go in.
        Me.TimerRefresh.Enabled = True
        ' The grid is unbound so it is not reading Products while the worker deletes and refills
        ' it.
        Me.DataGridProducts.DataSource = Nothing
        Dim t As New System.Threading.Thread(AddressOf Add2)
        t.Start()
    End Sub

    Private Sub Add2()
        ' The worker repeats the synchronous path's delete and insert loop but publishes progress
        ' only through ProgressBarLocation.
        SQL_quiryLocal("delete Products", False)
        Cursor.Current = Cursors.WaitCursor
        Dim cmd As New SqlCeCommand("Products", ConLocal)
        cmd.CommandType = CommandType.TableDirect
        Dim RS As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
        RS.Read()
        Dim i As Integer
        For i = 0 To Me.AddNumber
            ' The i < AddNumber test keeps the value 1000 back during the loop. The last step, i =
            ' 100000, would otherwise publish completion before RS is disposed.
            If i / 100 = CInt(i / 100) And i < Me.AddNumber Then
                Me.ProgressBarLocation = i / 100
            End If
            Dim myRecord As SqlCeUpdatableRecord = RS.CreateRecord()
            myRecord.SetInt32(0, i)
            myRecord.SetString(1, i)
            myRecord.SetString(2, i)
            myRecord.SetString(3, "ProductName_" & i)
            myRecord.SetSqlMoney(4, i)
            myRecord.SetSqlMoney(5, i)
            myRecord.SetInt32(6, 100)

            RS.Insert(myRecord, DbInsertOptions.PositionOnInsertedRow)

        Next
        ' Unlike the synchronous path, the result set is closed here, because the timer rebinds
        ' the grid through FindAll.
        RS.Dispose()
        cmd.Dispose()
        ' The last value, which the timer takes as the end, is set once every row is in.
        Me.ProgressBarLocation = Me.AddNumber / 100
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTestFind.Click

        ' This handler for MenuItemTestFind closes the form.
        Me.Close()
    End Sub

    Private Sub FindAll()
        ' The local sw hides the shared field, so this timing does not disturb the insert
        ' stopwatch the timer reads.
        Dim sw As Stopwatch = Stopwatch.StartNew
        Cursor.Current = Cursors.WaitCursor
        ' SELECT * returns every column. This result set is not kept in RSFind and stays open
        ' while bound to the grid.
        Dim scmd As New SqlCeCommand("SELECT * FROM Products", ConLocal)
        Dim RS As SqlCeResultSet = scmd.ExecuteResultSet(ResultSetOptions.Scrollable)
        Me.DataGridProducts.DataSource = RS.ResultSetView
        Dim recordCount As Integer = RS.ResultSetView.Count
        Cursor.Current = Cursors.Default
        StatusBar1.Text = recordCount & " 记录 " & sw.ElapsedMilliseconds.ToString & " ms" & NowMemory()
    End Sub

    Private Sub TimerRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
        ' The value copied here is whatever the worker last wrote, so the bar can skip steps
        ' between ticks.
        ProgressBarLoadProducts.Value = Me.ProgressBarLocation
        Application.DoEvents()
        Dim ts = sw.Elapsed
        Dim ts2 As String = String.Format("{0:00}:{1:00}:{2:00}",
           ts.Minutes, ts.Seconds, ts.Milliseconds / 10)
        StatusBar1.Text = "执行时间:" & ts2
        ' Completion is detected only by the progress value reaching Maximum (1000, set after the
        ' last row is in); the worker sets no other flag.
        If Me.ProgressBarLoadProducts.Maximum = Me.ProgressBarLoadProducts.Value Then
            Me.TimerRefresh.Enabled = False
            sw.Stop()
            ' The grid is refilled after the timer stops, so FindAll runs only once per load.
            Me.ProgressBarLoadProducts.Value = 0
            StatusBar1.Text = "完成:" & ts2
            FindAll()
            localPtable2 = Nothing
            Me.ProgressBarLoadProducts.Visible = False
        End If
    End Sub

    Private Sub PanelFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelFind.GotFocus

    End Sub

    Private Sub MenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        sw = Stopwatch.StartNew
        Cursor.Current = Cursors.WaitCursor
        DataGridProducts.DataSource = Nothing
        Application.DoEvents()
        ' The SELECT joins ProductsModify on PID and keeps rows with TYPE 1. It uses the same five
        ' aliases as findProducts, so the details dialog reads the same column positions.
        Dim sqltext As String = "SELECT   Products.BarCode as 条码, Products.UserCode as 编号, Products.ProductName as 商品,  Products.UnitPrice as 价格, Products.UnitsInStock as 库存" _
                & " " & " FROM Products INNER JOIN ProductsModify ON Products.PID = ProductsModify.PID" _
                & " WHERE   (ProductsModify.TYPE = 1)"

        DataGridProducts.DataSource = loadTableLocal2(sqltext, False, False)
        ' The status line shows rowCount without setting it here.
        StatusBar1.Text = rowCount & " 记录 " & sw.ElapsedMilliseconds.ToString & " ms" & NowMemory()
        Cursor.Current = Cursors.Default
        TextBoxFind.Text = ""
    End Sub

    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        sw = Stopwatch.StartNew
        Cursor.Current = Cursors.WaitCursor
        DataGridProducts.DataSource = Nothing
        Application.DoEvents()
        ' The query is the same as in the TYPE 1 handler, except it keeps ProductsModify rows with
        ' TYPE 2.
        Dim sqltext As String = "SELECT   Products.BarCode as 条码, Products.UserCode as 编号, Products.ProductName as 商品,  Products.UnitPrice as 价格, Products.UnitsInStock as 库存" _
                & " " & " FROM Products INNER JOIN ProductsModify ON Products.PID = ProductsModify.PID" _
                & " WHERE   (ProductsModify.TYPE = 2)"

        DataGridProducts.DataSource = loadTableLocal2(sqltext, False, False)
        StatusBar1.Text = rowCount & " 记录 " & sw.ElapsedMilliseconds.ToString & " ms" & NowMemory()
        Cursor.Current = Cursors.Default
        ' As after a search, the box is cleared once the list is shown.
        TextBoxFind.Text = ""
    End Sub
End Class
