''' <summary>
''' Collects a product's barcode, code, name, two prices and stock from six text boxes and writes
''' them to the local Products table. A new row is inserted when editid is 0, and the row whose PID
''' equals editid is updated otherwise. Pressing Enter moves focus from box to box and fills in
''' defaults. Enter in the last box, or the second menu item, runs save. After each write, save
''' marks the PID in ProductsModify and may add an OrderDetails line under the shared OID.
''' </summary>
Public Class ProductAdd
    ''' <summary>
    ''' Public so a caller can choose the mode before the form is used: 0 means save inserts, and
    ''' any other value is the PID that save updates.
    ''' </summary>
    Public editid As Integer = 0


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        save()

    End Sub

    ''' <summary>
    ''' The six-box length check only rejects empty boxes. The add branch ends with Exit Sub in both
    ''' its Try and its Catch, so the update code below runs only when editid is nonzero.
    ''' </summary>
    Private Sub save()
        If 条码TextBox.TextLength > 0 And 编号TextBox.TextLength > 0 And 商品TextBox.TextLength > 0 And 进价TextBox.TextLength > 0 And 售价TextBox.TextLength > 0 And 库存TextBox.TextLength > 0 Then


            If editid = 0 Then
                Try
                    Dim PID As String

                    ' The next PID is the current maximum plus one, so a table whose largest PID
                    ' is 41 gets 42. Any non-numeric result, such as one from a table with no
                    ' rows, makes PID 1.
                    Dim queryString = "SELECT   MAX(PID) + 1 AS Expr1  FROM  Products"
                    PID = SQL_quiryLocal(queryString, True)
                    If Not IsNumeric(PID) Then
                        PID = 1
                    End If


                    ' Text values have single quotes doubled and an N prefix. Prices and stock go
                    ' through SqlNumber, which throws on non-numeric text, so such input reaches
                    ' the outer catch before any insert is tried.
                    queryString = "INSERT INTO Products (PID, BarCode,UserCode, ProductName,PricePurchase,UnitPrice,UnitsInStock) VALUES (" & PID & ",N'" & 条码TextBox.Text.Replace("'", "''") & "',N'" & 编号TextBox.Text.Replace("'", "''") & "',N'" & 商品TextBox.Text.Replace("'", "''") & "'," & SqlNumber(进价TextBox.Text) & "," & SqlNumber(售价TextBox.Text) & "," & SqlNumber(库存TextBox.Text) & ")"
                    Dim i As Integer = 0
                    ' At most five attempts are made. The fifth failure ends the save in the catch
                    ' below, before ProductsModify is written.
                    While SQL_quiryLocal(queryString, False) = "false"
                        i += 1
                        If i = 5 Then
                            Throw New Exception("保存商品失败")
                        End If
                    End While
                    ' TYPE 1 marks the PID as added, and the result of this insert is not checked.
                    queryString = "INSERT INTO  ProductsModify (PID,TYPE) VALUES(" & PID & ",1)"
                    SQL_quiryLocal(queryString, False)
                    ' A failure while writing the order line is swallowed here, so the product
                    ' stays saved and the question below still appears.
                    Try
                        ' The order line is written before the question, whose Yes clears the boxes.
                        If 库存TextBox.Text <> 0 Then
                            ' OID is read from the largest OrderID only while it is still 0, so
                            ' later saves reuse the same value. An empty or non-numeric result
                            ' sets it to 1.
                            If OID = 0 Then
                                Dim pcount As String

                                pcount = SQL_quiryLocal("select max(OrderID) as pcount from Orders", True)
                                If pcount.Length > 0 Then
                                    If IsNumeric(pcount) Then
                                        OID = pcount
                                    Else
                                        OID = 1
                                    End If
                                Else
                                    OID = 1
                                End If
                            End If

                            queryString = "INSERT INTO [OrderDetails] ([OrderID],[ProductID], [BarCode], [UserCode], [ProductName], [UnitPrice], [Quantity]) VALUES (" & OID & "," & PID & ",N'" & 条码TextBox.Text.Replace("'", "''") & "',N'" & 编号TextBox.Text.Replace("'", "''") & "',N'" & 商品TextBox.Text.Replace("'", "''") & "'," & SqlNumber(售价TextBox.Text) & "," & SqlNumber(库存TextBox.Text) & ");"
                            SQL_quiryLocal(queryString, False)

                        End If
                    Catch ex As Exception
                    End Try

                    ' Answering Yes leaves the name and both prices filled in for the next entry.
                    Dim intYesNo As MsgBoxResult = MsgBox("继续新添商品按[是],返回按[否]", MsgBoxStyle.YesNo, "询问")

                    If intYesNo = MsgBoxResult.No Then
                        Close()
                    ElseIf intYesNo = MsgBoxResult.Yes Then
                        editid = 0
                        条码TextBox.Text = ""
                        编号TextBox.Text = ""
                        库存TextBox.Text = ""
                        条码TextBox.Focus()
                    End If


                    ' Leaves save so the update block is not reached after an insert.
                    Exit Sub
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "添加商品出错")
                Exit Sub
                End Try
            End If



            Try
                ' Stock is written straight from the box. The Orders lookup below may change the
                ' box afterward, but it does not rewrite this row.
                Dim queryString = "UPDATE  Products SET BarCode = N'" & 条码TextBox.Text.Replace("'", "''") & "', UserCode = N'" & 编号TextBox.Text.Replace("'", "''") & "', ProductName = N'" & 商品TextBox.Text.Replace("'", "''") & "', PricePurchase =" & SqlNumber(进价TextBox.Text) & ", UnitPrice =" & SqlNumber(售价TextBox.Text) & ", UnitsInStock =" & SqlNumber(库存TextBox.Text) & " Where PID=" & editid
                Dim i As Integer = 0
                ' The fifth failure ends the edit in the catch below, with the form still open.
                While SQL_quiryLocal(queryString, False) = "false"
                    i += 1
                    If i = 5 Then
                        Throw New Exception("保存商品失败")
                    End If
                End While
                ' Existing ProductsModify rows for this PID are deleted before the TYPE 2 row is
                ' inserted, so this step leaves one edit marker in place of any earlier add or
                ' edit marker.
                queryString = "DELETE FROM ProductsModify Where PID=" & editid
                SQL_quiryLocal(queryString, False)
                queryString = "INSERT INTO  ProductsModify (PID,TYPE) VALUES(" & editid & ",2)"
                SQL_quiryLocal(queryString, False)

                Try
                    Dim txt As String
                    ' Stock is looked up in Orders by barcode. If the box holds 10 and the query
                    ' returns 10, the order line is skipped. If it returns 7, the box becomes 7
                    ' and an OrderDetails line with quantity 7 is written. Errors in this block
                    ' are swallowed, so the form still closes.
                    txt = SQL_quiryLocal("select UnitsInStock from Orders where BarCode=N'" & 条码TextBox.Text.Replace("'", "''") & "'", True)
                    If txt = 库存TextBox.Text Then
                        GoTo next1
                    End If
                    库存TextBox.Text = txt
                    If OID = 0 Then
                        Dim pcount As String

                        pcount = SQL_quiryLocal("select max(OrderID) as pcount from Orders", True)
                        If pcount.Length > 0 Then
                            If IsNumeric(pcount) Then
                                OID = pcount
                            Else
                                OID = 1
                            End If
                        Else
                            OID = 1
                        End If
                    End If
                    queryString = "INSERT INTO [OrderDetails] ([OrderID],[ProductID], [BarCode], [UserCode], [ProductName], [UnitPrice], [Quantity]) VALUES (" & OID & "," & editid & ",N'" & 条码TextBox.Text.Replace("'", "''") & "',N'" & 编号TextBox.Text.Replace("'", "''") & "',N'" & 商品TextBox.Text.Replace("'", "''") & "'," & SqlNumber(售价TextBox.Text) & "," & SqlNumber(库存TextBox.Text) & ");"
                    SQL_quiryLocal(queryString, False)

                Catch ex As Exception
                End Try
next1:
                ' editid is reset before closing so the form does not stay in update mode.
                editid = 0
                Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "编辑商品出错")

            End Try

        Else
            MsgBox("某项数据不合法,请检查.")
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Close()
    End Sub

    Private Sub ProductAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Any key release other than Enter in a non-empty box disables the save menu item. Typing a
    ''' new barcode therefore turns saving off until Enter is pressed.
    ''' </summary>
    Private Sub 条码TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 条码TextBox.KeyUp
        If e.KeyCode = Keys.Enter And 条码TextBox.TextLength > 0 Then
            编号TextBox.Focus()
            MenuItem2.Enabled = True
        Else
            MenuItem2.Enabled = False
        End If
    End Sub

    Private Sub 编号TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 编号TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' An empty code takes the barcode's value.
            If 编号TextBox.TextLength = 0 Then 编号TextBox.Text = 条码TextBox.Text
            商品TextBox.Focus()
        End If
    End Sub

    Private Sub 商品TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 商品TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' An empty name is replaced with the literal "Articulo".
            If 商品TextBox.TextLength = 0 Then 商品TextBox.Text = "Articulo"
            进价TextBox.Focus()
        End If
    End Sub

    Private Sub 进价TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 进价TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Non-numeric purchase price text becomes 0, but only when Enter is pressed in this
            ' box.
            If Not IsNumeric(进价TextBox.Text) Then 进价TextBox.Text = 0
            售价TextBox.Focus()
        End If
    End Sub

    Private Sub 售价TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 售价TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(售价TextBox.Text) Then 售价TextBox.Text = 0
            库存TextBox.Focus()
        End If
    End Sub

    Private Sub 库存TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 库存TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Stock is forced to numeric before the save question, so a save reached this way
            ' passes SqlNumber for stock.
            If Not IsNumeric(库存TextBox.Text) Then 库存TextBox.Text = 0
            Dim intYesNo As MsgBoxResult = MsgBox("是否结束编辑，保存数据?", MsgBoxStyle.YesNo, "询问")
            If intYesNo = MsgBoxResult.Yes Then
                save()
            End If
        End If
    End Sub

    Private Sub 库存TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 库存TextBox.TextChanged

    End Sub

    Private Sub 条码TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 条码TextBox.TextChanged

    End Sub

    ''' <summary>
    ''' CDec parses using the current culture, and the result is written in the invariant culture.
    ''' In a culture with comma decimals, "3,5" becomes the SQL literal "3.5". Text that CDec cannot
    ''' parse throws an exception to the caller.
    ''' </summary>
    Private Function SqlNumber(ByVal text As String) As String
        Return CDec(text).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
