Partial Public Class FormSync
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the sync form's search, its settings and connection tabs, and the timer that runs
    ''' once after Load. Load enables TimerInit, and its first tick disables it and, when preset 1
    ''' is not empty, puts that preset in the server combo with DateBaseName and the refresh entry
    ''' as the database list. The searches build LIKE queries over barcode, user code and name and
    ''' pass them to sql_tb with the selected database; find then reads the first result row back
    ''' from DataGridViewSQLResult. The settings tab is filled from ModuleMain values when it is
    ''' selected and written back to them and to SetSettings on save. The connection buttons call
    ''' sql and treat "F" as failure; on success they also set CusConnStr and RemoteOnline.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInit.Tick
        TimerInit.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        If CusConnectionString1.Length > 0 Then
            Me.ComboBoxServerName.Text = CusConnectionString1
            ComboBoxDBname.Items.Clear()
            ComboBoxDBname.Items.Add(DateBaseName)
            ComboBoxDBname.Items.Add("刷新")
            ComboBoxDBname.SelectedIndex = 0
        End If
        Cursor.Current = Cursors.Default

    End Sub



    Private Sub ButtonLoadDNname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadDNname.Click
        LoadDNname()
    End Sub

    Private Sub CheckBoxSQLDDNS_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBoxFind_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFind.GotFocus
        TextBoxFind.SelectAll()
    End Sub

    Private Sub TextBoxFind_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxFind.KeyUp
        ' Enter runs the same search as ButtonFind.
        If e.KeyCode = Keys.Enter Then
            find(TextBoxFind.Text)
        End If
    End Sub

    Private Sub TextBoxFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFind.TextChanged

    End Sub

    Private Sub PictureBoxRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxRemote.Click

        ' Left = 0 marks the docked layout, so a click there restores the top and grid height
        ' saved by the last docking and moves the picture back to Left 33.
        If PictureBoxRemote.Left = 0 Then
            PictureBoxRemote.Left = 33
            PictureBoxRemote.Top = GDDetallesTop
            DataGridViewSQLResult.Height = GDDetallesHeight
        Else
            ' Saves the current layout, then docks the picture at the bottom of the tab page and
            ' stretches the grid above it; for example, a tab page of 300 and a picture of 100 put
            ' the picture at top 200 and make the grid 177 high.
            GDDetallesHeight = DataGridViewSQLResult.Height
            GDDetallesTop = PictureBoxRemote.Top
            PictureBoxRemote.Top = TabPageData.Height - PictureBoxRemote.Height
            PictureBoxRemote.Left = 0
            DataGridViewSQLResult.Height = TabPageData.Height - PictureBoxRemote.Height - 23


        End If
    End Sub


    Private Sub DataGridViewSQLResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewSQLResult.DoubleClick
        ' The detail form gets the same data source and the current row index, so showProduct can
        ' show that row before the dialog opens.
        FormProductDetalis.DataGridViewSQLResult.DataSource = DataGridViewSQLResult.DataSource
        FormProductDetalis.nowPos = DataGridViewSQLResult.CurrentRowIndex
        FormProductDetalis.showProduct()
        FormProductDetalis.ShowDialog()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        find(TextBoxFind.Text)
    End Sub

    Private Sub find(ByVal sqlFind As String)

        ' Elapsed time is measured in ticks of 100 ns, so 10^7 ticks make one second below.
        Dim TimerS = Now.Ticks


        Try

            ' Doubling quotes keeps a typed quote inside the SQL literal; for example, it's
            ' becomes it''s.
            Dim safeFind As String = Replace(sqlFind, "'", "''")

            ' Each column is matched as a substring. Image is column 7, and the code below reads
            ' it by that index, so the column order must stay.
            Dim sql As String = "SELECT   ProductID, BarCode, UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock,Image FROM Products where (BarCode LIKE '%" & safeFind & "%') OR (UserCode LIKE '%" & safeFind & "%') OR (ProductName LIKE '%" & safeFind & "%') ORDER BY UserCode"

            sql_tb(ComboBoxDBname.Text, sql)


            ' Only the first result row's image is shown.
            If DataGridViewSQLResult.VisibleRowCount > 0 Then

                If DataGridViewSQLResult(0, 7) IsNot DBNull.Value Then

                    ' The bytes in column 7 are decoded as a bitmap; bytes that are not an image
                    ' throw and end up in the catch, which shows the message.
                    Dim bits As Byte() = CType(DataGridViewSQLResult(0, 7), Byte())
                    Dim ms As IO.MemoryStream = New IO.MemoryStream(bits)
                    Dim bitmp As Bitmap = New Bitmap(ms)
                    Me.PictureBoxRemote.Image = bitmp
                    PictureBoxRemote.Visible = True
                Else
                    PictureBoxRemote.Image = Nothing
                    PictureBoxRemote.Visible = False
                End If

            Else
                ' The local search is offered only when UseLocalDatas is False, and it gets the
                ' unescaped text.
                If UseLocalDatas = False Then
                    If MsgBox("尝试在本地查找商品吗?", vbYesNo) = vbYes Then
                        FormOrderPIC.find(sqlFind)
                        FormOrderPIC.ShowDialog()
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox("错误:" & ex.Message)
        End Try


        ' Runs after the Try, so the title shows the time even after an error; for example,
        ' 15000000 ticks show 1.5s.
        Me.Text = "远程 " & (Now.Ticks - TimerS) / 10 ^ 7 & "s " & NowMemory()
    End Sub


    Private Sub MenuItemConStr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemConStr.Click
        MsgBox(ModuleMain.CusConnStr, vbInformation, "连接字符串")
    End Sub


    ''' <summary>
    ''' These three items save the current server text as preset 2, 3 or 4, both in the settings and
    ''' in memory. Preset 1 is saved only through the settings tab.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        SetSettings("CusConnectionString2", ComboBoxServerName.Text)
        CusConnectionString2 = ComboBoxServerName.Text
    End Sub

    Private Sub MenuItem16_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SetSettings("CusConnectionString3", ComboBoxServerName.Text)
        CusConnectionString3 = ComboBoxServerName.Text
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        SetSettings("CusConnectionString4", ComboBoxServerName.Text)
        CusConnectionString4 = ComboBoxServerName.Text

    End Sub


    Private Sub Panel1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub StatusBar1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBar1.ParentChanged

    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Tab 0 refreshes the labels of combo items 1 to 3 from the saved preset texts; item 0
        ' keeps its text, and the combo must already hold at least four items.
        If TabControl1.SelectedIndex = 0 Then

            ComboBoxDefaultConnecting.Items(1) = CusConnectionString2Txt
            ComboBoxDefaultConnecting.Items(2) = CusConnectionString3Txt
            ComboBoxDefaultConnecting.Items(3) = CusConnectionString4Txt

        ElseIf TabControl1.SelectedIndex = 2 Then
            Set_TextBoxConStr1.Text = CusConnectionString1
            Set_TextBoxConStr2.Text = CusConnectionString2
            Set_TextBoxConStr3.Text = CusConnectionString3
            Set_TextBoxConStr4.Text = CusConnectionString4
            ' The string is mapped to an index, the reverse of Set_ButtonSave; an unknown value
            ' leaves the current selection.
            Select Case ModuleMain.DefaultOrderType
                Case "PanHuo"
                    Set_DefaultOrderTypeComboBox1.SelectedIndex = 2
                Case "Pucharse"
                    Set_DefaultOrderTypeComboBox1.SelectedIndex = 1
                Case "Orders"
                    Set_DefaultOrderTypeComboBox1.SelectedIndex = 0
            End Select


            Set_TextBoxAppPath.Text = AppPath
            Set_ConStr_TextBox2.Text = CusConnectionString2Txt
            Set_ConStr_TextBox3.Text = CusConnectionString3Txt
            Set_ConStr_TextBox4.Text = CusConnectionString4Txt
            CheckBox1.Checked = ModuleMain.InitDBlocal
            CheckBoxrRemoteStockFiter.Checked = ModuleMain.remoteStockFiter
            ComboBoxFontSize.Text = CStr(FontSize)

            Label4.Text = "分辨率 " & Screen.PrimaryScreen.Bounds.Height & "*" & Screen.PrimaryScreen.Bounds.Width

        ElseIf TabControl1.SelectedIndex = 3 Then

            ' Tab 3 shows how many local add (TYPE 1) and modify (TYPE 2) records wait to be
            ' uploaded; on a query error the text stays as it was.
            Try
                Dim str_a = ModuleMain.SQL_quiryLocal("SELECT   COUNT(PID) AS Expr1   FROM  ProductsModify WHERE   (TYPE = 1)", True)
                Dim str_m = ModuleMain.SQL_quiryLocal("SELECT   COUNT(PID) AS Expr1   FROM  ProductsModify WHERE   (TYPE = 2)", True)
                Me.TextBoxAddModi.Text = "新建商品 " & str_a & " 笔,修改商品 " & str_m & " 笔"

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Set_ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonSave.Click
        ' With no selection (-1) DefaultOrderType keeps its old value, and that value is saved
        ' again.
        Select Case Set_DefaultOrderTypeComboBox1.SelectedIndex
            Case 2
                ModuleMain.DefaultOrderType = "PanHuo"
            Case 1
                ModuleMain.DefaultOrderType = "Pucharse"
            Case 0
                ModuleMain.DefaultOrderType = "Orders"
        End Select

        SetSettings("DefaultOrderType", ModuleMain.DefaultOrderType)
        CusConnectionString1 = Set_TextBoxConStr1.Text
        CusConnectionString2 = Set_TextBoxConStr2.Text
        CusConnectionString3 = Set_TextBoxConStr3.Text
        CusConnectionString4 = Set_TextBoxConStr4.Text
        ' Preset 1 is stored under the key "CusConnectionString" with no number, unlike presets 2
        ' to 4.
        SetSettings("CusConnectionString", CusConnectionString1)
        SetSettings("CusConnectionString2", CusConnectionString2)
        SetSettings("CusConnectionString3", CusConnectionString3)
        SetSettings("CusConnectionString4", CusConnectionString4)
        CusConnectionString2Txt = Set_ConStr_TextBox2.Text
        CusConnectionString3Txt = Set_ConStr_TextBox3.Text
        CusConnectionString4Txt = Set_ConStr_TextBox4.Text
        SetSettings("CusConnectionString2Txt", Set_ConStr_TextBox2.Text)
        SetSettings("CusConnectionString3Txt", Set_ConStr_TextBox3.Text)
        SetSettings("CusConnectionString4Txt", Set_ConStr_TextBox4.Text)
        ' A font size that is not a number throws here, so the values set above are already saved
        ' and the ones below are not.
        FontSize = CInt(ComboBoxFontSize.Text)
        SetSettings("FontSize", CStr(FontSize))
        AppPath = Set_TextBoxAppPath.Text
        SetSettings("AppPath", AppPath)
        InitDBlocal = CheckBox1.Checked
        SetSettings("InitDBlocal", CStr(InitDBlocal))
        remoteStockFiter = CheckBoxrRemoteStockFiter.Checked
        SetSettings("remoteStockFiter", CStr(remoteStockFiter))
        StatusBar1.Text = "已保存"
        ' Going back to tab 0 fires SelectedIndexChanged, which puts the new preset texts into the
        ' connection combo.
        TabControl1.SelectedIndex = 0

    End Sub

    Private Sub Set_ConStr_ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ConStr_ButtonOK1.Click

        ' Tests the typed connection against the ds_shop database. A result of "F" means failure,
        ' and any other result counts as success.
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr1.Text, False, "ds_shop"))
        If strConnection <> "F" Then
            MsgBox("成功连接.")
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
        End If

    End Sub

    Private Sub Set_ConStr_ButtonOK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ConStr_ButtonOK2.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr2.Text, False, "ds_shop"))
        If strConnection <> "F" Then
            MsgBox("成功连接.")
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
        End If
    End Sub


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ConStr_ButtonOK3.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr3.Text, False, "ds_shop"))
        If strConnection <> "F" Then
            MsgBox("成功连接.")
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ConStr_ButtonOK4.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr4.Text, False, "ds_shop"))
        If strConnection <> "F" Then
            MsgBox("成功连接.")
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
        End If
    End Sub

    ''' <summary>
    ''' On success the result becomes CusConnStr, RemoteOnline is set to 1 and UpdateProductsInit
    ''' runs; on failure RemoteOnline becomes 2, the value Form1_Load uses to disable the
    ''' update-record controls.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonConStr1.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr1.Text, False, "ds_shop"))

        If strConnection <> "F" Then
            CusConnStr = strConnection
            RemoteOnline = 1
            UpdateProductsInit()
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            ModuleMain.RemoteOnline = 2
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonConStr2.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr2.Text, False, "ds_shop"))

        If strConnection <> "F" Then
            CusConnStr = strConnection
            RemoteOnline = 1
            UpdateProductsInit()
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            ModuleMain.RemoteOnline = 2
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonConStr3.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr3.Text, False, "ds_shop"))

        If strConnection <> "F" Then
            CusConnStr = strConnection
            RemoteOnline = 1
            UpdateProductsInit()
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            ModuleMain.RemoteOnline = 2
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonConStr4.Click
        Dim strConnection As String = CStr(sql(Set_TextBoxConStr4.Text, False, "ds_shop"))
        If strConnection <> "F" Then
            CusConnStr = strConnection
            RemoteOnline = 1
            UpdateProductsInit()
        Else
            MsgBox("请检查远端主机是否连线" & vbNewLine & "或者PDA是否有联网.")
            ModuleMain.RemoteOnline = 2
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_ButtonDownload.Click
        ProgressBarLoadProducts.Visible = True
        ' Saves the download as Patch.exe in AppPath. Errors from DownFile, such as an incomplete
        ' body, are not caught here.
        DownFile("http://pos-updates.example/pos/download/pos/tienda_lite.exe", AppPath & "\Patch.exe", ProgressBarLoadProducts, StatusBar1)


    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The app path becomes the folder of the chosen file, whether or not that file opens
            ' as a database.
            Set_TextBoxAppPath.Text = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)

            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                Try
                    ' Opening and closing at once only checks that the file is a usable SQL Server
                    ' CE database; DBPath is stored only if Open succeeds, and any error goes to
                    ' the status bar.
                    Dim objConn = New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & OpenFileDialog1.FileName & ";Persist Security Info=False;Max Database Size=500;SSCE:Max Buffer Size=2048")
                    objConn.Open()
                    objConn.Close()
                    MsgBox("连接成功")
                    DBPath = OpenFileDialog1.FileName
                    SetSettings("DBPath", DBPath)

                Catch ex As Exception
                    StatusBar1.Text = ex.Message
                End Try
            End If
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click


    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Returns more product columns than find and no image. Cancelling the InputBox gives an
        ' empty string, so every LIKE becomes '%%' and all products match.
        Dim safeFind As String = Replace(InputBox("商品名称/条码/号码", "条件"), "'", "''")
        Dim sql = "SELECT   ProductID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitPrice2, Discount, QuantityPerUnit2nd, QuantityPerUnit, UnitsInStock, ProductName3, UnitPrice3, UnitPrice4, SupplierID, DtoExipDate, ProductName4, ProductName2, CategoryID FROM Products   WHERE (BarCode LIKE '%" & safeFind & "%') OR (UserCode LIKE '%" & safeFind & "%') OR (ProductName LIKE '%" & safeFind & "%') ORDER BY UserCode"
        sql_tb(ComboBoxDBname.Text, sql)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Lists every product with no filter.
        Dim sql = "SELECT   ProductID, BarCode, UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock,Image FROM Products  ORDER BY UserCode"
        sql_tb(ComboBoxDBname.Text, sql)

    End Sub

    Private Sub MenuItem8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        ' This form closes first, then the order form is shown for DefaultOrderType: PanHuo opens
        ' FormStock, and any other value opens FormOrderPIC.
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


    End Sub

    Private Sub MenuItemUpdateRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemUpdateRecord.Click
        UpdateProductsInit()

    End Sub

    Private Sub Label4_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click

        ' The prefix is removed only when it is at the start; otherwise it is added, so "host"
        ' becomes "ddns:host" and a second click gives back "host".
        If ComboBoxServerName.Text.IndexOf("ddns:") = 0 Then
            ComboBoxServerName.Text = ComboBoxServerName.Text.Replace("ddns:", "")
        Else
            ComboBoxServerName.Text = "ddns:" & ComboBoxServerName.Text
        End If


    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSentDates.Click
        ' Runs the same upload that Form1_Load starts when sentDates is set.
        SendDateProcess()
    End Sub
End Class
