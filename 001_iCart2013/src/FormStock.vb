Imports System.Data.SqlServerCe

Public Class FormStock
    ''' <summary>
    ''' The product of the last barcode found; PID stays Nothing until one is found.
    ''' </summary>
    Private PID, BarCode, UserCode, ProductName, UnitPrice As Object

    Private Sub FormStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Same full-screen setup as the other forms on a mobile device.
        If IsMobileDevice Then
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.ControlBox = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub findBarcode()
        ' The fields are cleared first, so a failed lookup leaves no earlier product that the
        ' quantity box could record.
        PID = Nothing
        LabelName.Text = ""
        LabelCode.Text = ""
        LabelStock.Text = ""
        PictureBox1.Image = Nothing
        PictureBox1.Visible = False
        If ConLocal.State = ConnectionState.Closed Then
            ConLocal.Open()
        End If
        ' TableDirect seeks the barcode on the Barcode1 index, as FormTest's 仅条码 search does.
        Dim cmd As New SqlCeCommand("Products", ConLocal)
        cmd.CommandType = CommandType.TableDirect
        cmd.IndexName = "Barcode1"
        ' The Match range keeps only rows whose indexed barcode equals the text exactly, so Read
        ' returns False when there is none.
        cmd.SetRange(DbRangeOptions.Match, New Object() {TextBoxBarcode.Text}, Nothing)
        Dim RS As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
        If Not RS.Read() Then
            StatusBar1.Text = "本地没有此商品"
            If MsgBox("本地没有此商品,新添吗?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim form As New ProductAdd
                form.条码TextBox.Text = TextBoxBarcode.Text
                form.ShowDialog()
                form.Dispose()
            End If
            ' After a new product is added, PID is still Nothing, so the barcode must be scanned
            ' again before a count is accepted.
            Exit Sub
        End If
        ' These values are kept in fields and passed to AddOrderLine when the count is entered.
        PID = RS("PID")
        BarCode = RS("BarCode")
        UserCode = RS("UserCode")
        ProductName = RS("ProductName")
        UnitPrice = RS("UnitPrice")
        LabelName.Text = ProductName.ToString
        LabelCode.Text = "编号: " & UserCode.ToString
        LabelStock.Text = "库存: " & RS("UnitsInStock").ToString
        If RS("Image") IsNot DBNull.Value Then
            PictureBox1.Image = New Bitmap(New System.IO.MemoryStream(CType(RS("Image"), Byte())))
            PictureBox1.Visible = True
        End If
        StatusBar1.Text = "输入数量"
        TextBoxCount.Focus()
    End Sub

    Private Sub TextBoxBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxBarcode.KeyDown
        ' Both conditions are evaluated because And does not short-circuit. Pressing Enter on an
        ' empty box does nothing.
        If e.KeyCode = Keys.Enter And TextBoxBarcode.TextLength > 0 Then
            findBarcode()
        End If
    End Sub

    Private Sub TextBoxCount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxCount.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The IsNumeric check guards CDec below. For example, 2.5 is accepted as a decimal
            ' quantity.
            If Not IsNumeric(TextBoxCount.Text) Then
                MsgBox("数量不合法,请检查.")
                Exit Sub
            End If
            If PID Is Nothing Then
                MsgBox("请先扫描条码.")
                Exit Sub
            End If
            ' The count is the line's quantity; FormCart's 盘点 sends it to the server.
            FormOrderPIC.AddOrderLine(PID, BarCode, UserCode, ProductName, UnitPrice, CDec(TextBoxCount.Text))
            StatusBar1.Text = "已记录 " & ProductName.ToString & " " & TextBoxCount.Text
            ' Only the text boxes are cleared. PID and the product fields remain, so entering
            ' another count without a new scan adds another line for the same product.
            TextBoxCount.Text = ""
            TextBoxBarcode.Text = ""
            TextBoxBarcode.Focus()
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
