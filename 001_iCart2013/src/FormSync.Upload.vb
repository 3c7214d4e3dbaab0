' Uploads pending product changes, then writes a log entry and refreshes the change summary.
' SendDateProcess reads every product flagged in ProductsModify with TYPE 1 (new) or 2 (changed)
' into DataGridViewSQLResult. For each row it builds an INSERT or UPDATE for Products, sends it
' through SQL_quiry1 with one retry, and deletes that row's flag through SQL_quiryLocal. After all
' rows it logs the upload to Sys_log_All, empties ProductsModify and clears sentDates. Small
' handlers edit the server name text, launch iUpdate.exe and open FormSync2.
Imports System.Data.SqlClient
Imports iCart2013.ModuleMain
Imports iCart2013.ModuleBarCode
Partial Public Class FormSync
    Inherits System.Windows.Forms.Form

    Private Sub SendDateProcess()
        Try
            ' Connects first only when CusConnStr is still empty, so an existing connection string
            ' is reused.
            If CusConnStr.Length = 0 Then connectSQlserver(True)

            Dim MysqlQuiry As String
            ' The cell index used below follows this column order: 0 PID, 1 barcode, 2 user code,
            ' 3 name, 4 purchase price, 5 unit price, 6 stock, 7 TYPE. Sorting by TYPE sends all
            ' inserts before any updates.
            MysqlQuiry = "SELECT   Products.PID ,Products.BarCode as 条码, Products.UserCode as 编号, Products.ProductName as 商品,  Products.PricePurchase as 进价,Products.UnitPrice as 价格, Products.UnitsInStock as 库存,ProductsModify.TYPE  FROM Products INNER JOIN ProductsModify ON Products.PID = ProductsModify.PID WHERE   (ProductsModify.TYPE = 1) or (ProductsModify.TYPE = 2) ORDER BY ProductsModify.TYPE"

            DataGridViewSQLResult.DataSource = loadTableLocal2(MysqlQuiry, False, False)
            ' The bar runs from 0 to rowCount, while the loop sets Value only up to rowCount - 1.
            ProgressBar1.Maximum = rowCount
            ProgressBar1.Visible = True

            Dim sqlString As String = ""
            Dim i, k, SendCount As Integer
            Dim x, ActionType As String

            For i = 0 To rowCount - 1
                ActionType = DataGridViewSQLResult(i, 7).ToString

                If ActionType = 1 Then  ' INSERT
                    ' Single quotes are doubled inside text literals. Numeric cells are inserted
                    ' as unquoted text, a decimal comma written as a point. ProductName3 gets
                    ' today's date as day/month/year without padding.
                    sqlString = "INSERT INTO Products (BarCode,UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock,ProductName3,Tax) VALUES (N'" & DataGridViewSQLResult(i, 1).ToString.Replace("'", "''") & "',N'" & DataGridViewSQLResult(i, 2).ToString.Replace("'", "''") & "',N'" & DataGridViewSQLResult(i, 3).ToString.Replace("'", "''") & "'," & DataGridViewSQLResult(i, 4).ToString.Replace(",", ".") & "," & DataGridViewSQLResult(i, 5).ToString.Replace(",", ".") & "," & DataGridViewSQLResult(i, 6) & ",'" & Now.Date.Day & "/" & Now.Date.Month & "/" & Now.Date.Year & "',0.21)"

                ElseIf ActionType = 2 Then 'UPDATE 
                    ' An update rewrites barcode, codes, name and both prices but leaves stock and
                    ' Tax as they are.
                    sqlString = "Update  Products Set BarCode=N'" & DataGridViewSQLResult(i, 1).ToString.Replace("'", "''") & "',"
                    sqlString = sqlString & "UserCode=N'" & DataGridViewSQLResult(i, 2).ToString.Replace("'", "''") & "',"
                    sqlString = sqlString & "ProductName=N'" & DataGridViewSQLResult(i, 3).ToString.Replace("'", "''") & "',"
                    sqlString = sqlString & "PricePurchase=" & DataGridViewSQLResult(i, 4).ToString.Replace(",", ".") & ","
                    sqlString = sqlString & "UnitPrice=" & DataGridViewSQLResult(i, 5).ToString.Replace(",", ".") & ","
                    sqlString = sqlString & "ProductName3='" & Now.Date.Day & "/" & Now.Date.Month & "/" & Now.Date.Year & "'"
                    sqlString &= " where ProductID=" & DataGridViewSQLResult(i, 0)
                End If

                ProgressBar1.Value = i
                k = 0
                ' Sends the statement at most twice: the first "false" makes k = 1 and retries,
                ' and a second "false" makes k = 2, shows the error and leaves. Flags already
                ' deleted for earlier rows stay deleted, so the next run resumes with the rows
                ' that are left.
                While SQL_quiry1(sqlString, False) = "false"
                    k += 1
                    If (k = 2) Then
                        MsgBox("出现错误")
                        Exit Sub
                    End If
                End While

                ' The flag is removed only after the statement returned something other than
                ' "false".
                x = DataGridViewSQLResult(i, 0).ToString
                sqlString = "DELETE FROM ProductsModify Where PID=" & x
                SQL_quiryLocal(sqlString, False)

            Next

            Dim MyTime As String
            MyTime = Format(Now(), "yyyy-M-d H:mm:ss")
            ' If GetHostName throws, the empty catch keeps the log name as the bare prefix.
            Dim computerName As String = "PDA-"

            Try
                computerName = computerName & System.Net.Dns.GetHostName
            Catch ex As Exception

            End Try
            sqlString = "INSERT INTO Sys_log_All ([OrderID],[OrderDate],[Employye],[SubTotal]) VALUES (0,'" & MyTime & "','[" & computerName & "] PDA上传:" & TextBoxAddModi.Text.Replace("'", "''") & "','9999')"
            SQL_quiry1(sqlString, False)

            ' Clears any flags still left, including ones with a TYPE other than 1 or 2 that the
            ' loop never read.
            sqlString = "DELETE FROM ProductsModify"
            SQL_quiryLocal(sqlString, False)

            ProgressBar1.Visible = False

            MsgBox("完成")
            Try
                ' These counts run after the clear-out and feed the summary text. A failure here
                ' is swallowed and leaves the old summary in place.
                Dim add As String = SQL_quiryLocal("SELECT   COUNT(PID) AS Expr1   FROM  ProductsModify WHERE   (TYPE = 1)", True)
                Dim modi As String = SQL_quiryLocal("SELECT   COUNT(PID) AS Expr1   FROM  ProductsModify WHERE   (TYPE = 2)", True)

                TextBoxAddModi.Text = "新建商品 " & add & " 笔,修改商品 " & modi & " 笔"

            Catch ex As Exception


            End Try


            ' Reset only when the whole upload runs to the end. The outer catch leaves the flag
            ' unchanged.
            sentDates = False

        Catch ex As Exception
            ProgressBar1.Visible = False
            MsgBox("出现错误" & vbCrLf & ex.Message)
        End Try

    End Sub


    Private Sub LinkLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.Click
        ' Appends on every click, so "srv" becomes "srv,1200" and a second click gives
        ' "srv,1200,1200".
        ComboBoxServerName.Text = ComboBoxServerName.Text + ",1200"

    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemUpdate.Click

        Try
            Shell(AppPath + "\iUpdate.exe", AppWinStyle.NormalFocus)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FormSync2.Show()

    End Sub

    Private Sub Label1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.ParentChanged

    End Sub
End Class
