Imports System.IO
Imports System.Data.SqlServerCe
Imports iCart2013

''' <summary>
''' FormMain's start on its folder (the folder of iCart2013.exe, here the tests' output folder):
''' the local database, setting.sdf made on first run, the preload and the remote status.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' The folder of the program's assembly. FormMain works there, so the files the tests delete
    ''' and create sit beside iCart2013.exe.
    ''' </summary>
    Private ReadOnly dir As String = Path.GetDirectoryName(GetType(FormMain).Assembly.Location)
    Private ReadOnly form As New FormMain

    Public Sub New()
        Environment.CurrentDirectory = dir
        ' Without setting.sdf, every test is a first run in which FormMain creates it.
        File.Delete(Path.Combine(dir, "setting.sdf"))
        File.Delete(Path.Combine(dir, "ds_shop.sdf"))
        MakeLocalDatabase(Path.Combine(dir, "ds_shop.sdf"))
        CusConnectionString1 = ""
        ' Module state from earlier tests is reset so that the start performs its preload again.
        localPtable2 = Nothing
        InitDBlocal = True
        LoadingLocalDate = False
    End Sub

    Private Sub StartForm()
        ' Left Nothing so the form opens the local database itself.
        ConLocal = Nothing
        form.Show()
        ' The status text is passed as the failure message.
        Assert.True(WaitUntil(Function() form.StatusBar1.Text.Contains("预载完成")), form.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub Start_MakesSettingsPreloadsProductsAndShowsOffline()
        StartForm()
        Assert.StartsWith("远程离线", form.StatusBar1.Text)
        ' The local Products table is empty, so the preload counts 0 rows.
        Assert.Equal(0, rowCount)
        Assert.True(Directory.Exists(Path.Combine(dir, "photo")))
        Assert.Null(GetSettings("FontSize"))
        ' A second write to the same key replaces the value, leaving one Config row.
        SetSettings("FontSize", "12")
        SetSettings("FontSize", "14")
        Assert.Equal("14", GetSettings("FontSize"))
        Assert.Equal("1", New SqlCeCommand("select count(*) from Config", ConSetting).ExecuteScalar().ToString())
        ' An empty value is refused with "F".
        Assert.Equal("F", SetSettings("FontSize", ""))
    End Sub

    <Fact>
    Public Sub Start_ReadsSavedSettingsAndPreloadsInBarcodeOrder()
        StartForm()
        SQL_quiryLocalSave("INSERT INTO Products (PID, BarCode, UserCode, ProductName) VALUES (1, N'690002', N'A1', N'Tea');INSERT INTO Products (PID, BarCode, UserCode, ProductName) VALUES (2, N'690001', N'A2', N'Rice')")
        ' The saved "Order" reads back as "Orders" on the next start.
        SetSettings("DefaultOrderType", "Order")
        SetSettings("CusConnectionString2Txt", "Shop two")
        form.Dispose()
        ' Reset so the new FormMain preloads again.
        localPtable2 = Nothing
        Dim again As New FormMain
        again.Show()
        Assert.True(WaitUntil(Function() again.StatusBar1.Text.Contains("预载完成")), again.StatusBar1.Text)
        Assert.Equal("Orders", DefaultOrderType)
        Assert.Equal("Shop two", CusConnectionString2Txt)
        Assert.Equal(2, rowCount)
        ' The preload sorts by barcode: 690001 (Rice, inserted second) comes first.
        localPtable2.ReadAbsolute(0)
        Assert.Equal("690001", localPtable2.GetString(localPtable2.GetOrdinal("BarCode")))
        again.Dispose()
    End Sub

    <Fact>
    Public Sub Exit_OnlyYesCloses()
        StartForm()
        ' Answering "否" keeps the form open. The second line of the single message seen is the
        ' exit question.
        Using answer As New DialogAnswerer("否")
            form.Close()
            Assert.Equal("确定要退出吗?", answer.Seen.Single().Split(vbLf)(1))
        End Using
        Assert.True(form.Visible)
        Using answer As New DialogAnswerer("是")
            form.Close()
        End Using
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Start_WithTheSavedServerRunningShowsOnline()
        ' This test starts its own server in a temporary folder, because the class has none.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tds-" & Guid.NewGuid().ToString("N"))
        Dim server As New TdsServer(0, folder)
        Dim port As Integer = server.Start()
        Try
            StartForm()
            ' The next start reads this saved connection string.
            SetSettings("CusConnectionString", "127.0.0.1," & port & ",ds_shop")
            form.Dispose()
            ' Cleared so the new form connects using the saved string.
            ConPublic = Nothing
            Dim again As New FormMain
            again.Show()
            Assert.True(WaitUntil(Function() again.StatusBar1.Text.StartsWith("远程在线")), again.StatusBar1.Text)
            Assert.Contains("," & port & ";Initial Catalog=ds_shop;", CusConnStr)
            again.Dispose()
        Finally
            ConPublic = Nothing
            CusConnStr = ""
            server.Stop()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' ConLocal is closed only when a form has opened it.
        If ConLocal IsNot Nothing Then ConLocal.Close()
        ConSetting.Close()
    End Sub
End Class
