Imports System.IO
Imports System.Data.SqlServerCe
Imports iCart2013
Imports iCart2013.ds_shopDataSetTableAdapters
Imports iCart2013.ds_shopResultSets

''' <summary>
''' Typed data access (ProductsTableAdapter, ProductsImageTableAdapter, OrderDetailsResultSet) on a
''' fresh ds_shop.sdf beside iCart2013.exe, where the typed classes look for it.
''' </summary>
Public Class TypedDataTests

    ''' <summary>
    ''' Path of ds_shop.sdf beside the assembly; the constructor replaces it before each test.
    ''' </summary>
    Private ReadOnly sdf As String
    ''' <summary>
    ''' These bytes are stored as PID 2's picture and compared byte for byte.
    ''' </summary>
    Private Shared ReadOnly Picture As Byte() = {137, 80, 78, 71, 1, 2, 3}

    Public Sub New()
        ' CodeBase is a URI, and LocalPath turns it into the folder of the assembly file.
        Dim dir As String = Path.GetDirectoryName(New Uri(GetType(ds_shopDataSet).Assembly.CodeBase).LocalPath)
        sdf = Path.Combine(dir, "ds_shop.sdf")
        ' Removing the database and its -wal and -shm side files keeps rows from an earlier test
        ' out of the new database. File.Delete does not fail when a file is missing.
        For Each f As String In {sdf, sdf & "-wal", sdf & "-shm"}
            File.Delete(f)
        Next
        MakeLocalDatabase(sdf)
        Using con As New SqlCeConnection("Data Source=" & sdf)
            con.Open()
            ' The UserCode order is the opposite of the PID order, so sorting by UserCode puts
            ' Rice (A01) first.
            For Each p As Object() In {New Object() {1, "6901", "B02", "Tea", Nothing}, New Object() {2, "6902", "A01", "Rice", Picture}}
                Dim cmd As New SqlCeCommand("INSERT INTO Products (PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock, Image) VALUES (@pid, @bar, @code, @name, 1, 2.5, 10, @img)", con)
                cmd.Parameters.Add("@pid", SqlDbType.Int).Value = p(0)
                cmd.Parameters.Add("@bar", SqlDbType.NVarChar).Value = p(1)
                cmd.Parameters.Add("@code", SqlDbType.NVarChar).Value = p(2)
                cmd.Parameters.Add("@name", SqlDbType.NVarChar).Value = p(3)
                ' Nothing becomes DBNull, so Tea's picture is stored as NULL.
                cmd.Parameters.Add("@img", SqlDbType.Image).Value = If(p(4), DBNull.Value)
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ProductsTableAdapter_FillsAllByUserCodeAndOneByFillByUserCode()
        Dim table As New ds_shopDataSet.ProductsDataTable
        Dim adapter As New ProductsTableAdapter
        Assert.Equal(2, adapter.Fill(table))
        ' Fill sorts by UserCode, so table(0) is Rice, which has the price 2.5 and the picture.
        Assert.Equal({"A01", "B02"}, table.Select(Function(r) r.编号).ToArray())
        Assert.Equal(2.5D, table(0).售价)
        Assert.Equal(Picture, table(0).图像)

        ' The table ends up with one row, so this fill replaces the rows from the first fill
        ' rather than adding to them.
        Assert.Equal(1, adapter.FillByUserCode(table, "B02"))
        Assert.Equal("Tea", table.Single().商品)
    End Sub

    <Fact>
    Public Sub ProductsTableAdapter_UpdateWritesChangedNewAndDeletedRows()
        Dim table As New ds_shopDataSet.ProductsDataTable
        Dim adapter As New ProductsTableAdapter
        adapter.Fill(table)
        table.FindByPID(1).商品 = "Green tea"
        table.FindByPID(2).Delete()
        ' PID 3 is new and has no picture.
        table.AddProductsRow(3, "6903", "C03", "Salt", 0.5D, 1D, 4, Nothing, 3)

        ' The result is 3: one update, one delete and one insert.
        Assert.Equal(3, adapter.Update(table))

        Dim again As ds_shopDataSet.ProductsDataTable = adapter.GetData()
        Assert.Equal({"Green tea", "Salt"}, again.Select(Function(r) r.商品).ToArray())
        ' Reading back through GetData shows that the new row's stock of 4 was stored.
        Assert.Equal(4, again.FindByPID(3).库存)
    End Sub

    <Fact>
    Public Sub ProductsImageTableAdapter_GivesTheImageOfAUserCode()
        Dim adapter As New ProductsImageTableAdapter
        Assert.Equal(Picture, adapter.GetData("A01").Single().图像)
        Assert.True(adapter.GetData("B02").Single().Is图像Null())
        ' An unknown UserCode gives an empty table, not an error.
        Assert.Empty(adapter.GetData("Z99"))
    End Sub

    <Fact>
    Public Sub OrderDetailsResultSet_AddsRecordsThatAreReadBackAndKept()
        Using rs As New OrderDetailsResultSet()
            Assert.Equal(0, rs.ResultSetView.Count)
            ' The records are written to the sdf, not only to the view, and are numbered 1 and 2
            ' in order.
            rs.AddOrderDetailsRecord(0, 5, 1, "6901", "B02", "Tea", 2.5D, 3D)
            rs.AddOrderDetailsRecord(0, 5, 2, "6902", "A01", "Rice", 4D, 1D)
            Assert.Equal(2, rs.ResultSetView.Count)
            rs.MoveToRow(1)
            Assert.Equal("Rice", rs.ProductName)
            Assert.Equal(2, rs.ID)
        End Using
        ' A second result set sees both records, so they were kept in the file.
        Using rs As New OrderDetailsResultSet()
            Assert.Equal(2, rs.ResultSetView.Count)
            rs.MoveToRow(0)
            Assert.Equal({1, 5, 1}, {rs.ID, rs.OrderID, rs.ProductID})
            Assert.Equal("Tea", rs.ProductName)
            ' The product is 2.5 × 3 = 7.5.
            Assert.Equal(7.5D, rs.UnitPrice * rs.Quantity)
        End Using
    End Sub

End Class
