''' <summary>
''' Lets the user find a customer in the Customers table or add a new one, and closes with
''' DialogResult Yes once a choice is made. ButtonFind binds the grid to a search result. A grid
''' click copies the clicked row into the name, phone and address boxes and the ID label. ButtonAdd
''' switches those boxes to an editing look, and ButtonAddOk inserts the row and stores the new ID
''' in the same label before closing.
''' </summary>
Public Class FormRemoteSelectCustomer


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
      
        ' Yes marks a choice whatever LabelCID holds, including an empty label when no row was
        ' clicked.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FormRemoteSelectCustomer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The title bar's ok closes with OK, which counts as the choice; a cancel or a plain close stays one.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub


    Private Sub FormRemoteSelectCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each open starts with empty details, no grid data and the add confirmation hidden.
        Me.TextBoxName.Text = ""
        Me.TextBoxTel.Text = ""
        Me.TextBoxAddr.Text = ""
        Me.TextBoxFind.Text = ""
        Me.LabelCID.Text = ""
        Me.DataGrid1.DataSource = Nothing
        Me.ButtonAddOk.Visible = False


        ' Borderless boxes show details from the grid; ButtonAdd gives them borders for typing.
        Me.TextBoxName.BorderStyle = BorderStyle.None
        Me.TextBoxTel.BorderStyle = Me.TextBoxName.BorderStyle
        Me.TextBoxAddr.BorderStyle = Me.TextBoxName.BorderStyle

    End Sub

    Private Sub SetDataSource()
        Dim sql As String
        Try
            ' Matches Find anywhere in the name or phone, so "13" finds "Shop13" and "0213555".
            sql = "SELECT CustomerID,CompanyName,Phone,[Address] " _
             & " FROM Customers " _
             & " WHERE (CompanyName LIKE '%' + @Find + '%') OR " _
             & " (Phone LIKE '%' + @Find + '%') "
            ' An empty Find lists every customer; the @Find parameter is still added but the query
            ' does not use it.
            If Me.TextBoxFind.TextLength = 0 Then
                sql = "SELECT CustomerID,CompanyName,Phone,[Address] " _
                & " FROM Customers"
            End If


            Dim ds As New DataSet
            ' Fill opens the new connection itself and closes it again afterwards.
            Dim da As New SqlClient.SqlDataAdapter(sql, New SqlClient.SqlConnection(CusConnStr))
            da.SelectCommand.Parameters.Add("@Find", SqlDbType.NVarChar).Value = Me.TextBoxFind.Text
            da.Fill(ds, "Config")

            ' Grid columns follow the SELECT order: 0 ID, 1 name, 2 phone, 3 address, which the
            ' grid click relies on.
            Me.DataGrid1.DataSource = ds.Tables("Config")

            ' Shown details are cleared because they may no longer match a row in the new result.
            Me.TextBoxName.Text = ""
            Me.TextBoxTel.Text = ""
            Me.TextBoxAddr.Text = ""
        Catch ex As Exception
            ' On any failure the name box shows an error marker and the grid keeps its previous
            ' data.
            Me.TextBoxName.Text = "出错！！"
        End Try

    End Sub

    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        SetDataSource()
    End Sub

    Private Sub DataGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        Try

            Me.TextBoxName.Text = ""
            Me.TextBoxTel.Text = ""
            Me.TextBoxAddr.Text = ""
            Me.LabelCID.Text = ""

            ' DBNull cells are skipped so that box stays empty; any exception, such as an unbound
            ' grid, leaves all fields blank.
            If Not IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 1)) Then
                Me.TextBoxName.Text = CType(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 1), String)
            End If
            If Not IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 2)) Then
                Me.TextBoxTel.Text = CType(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 2), String)
            End If
            If Not IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 3)) Then
                Me.TextBoxAddr.Text = CType(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 3), String)
            End If
            If Not IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0)) Then
                Me.LabelCID.Text = CType(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0), String)
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Me.TextBoxName.Text = ""
        Me.TextBoxTel.Text = ""
        Me.TextBoxAddr.Text = ""
        Me.LabelCID.Text = ""


        ' Bordered boxes mark add mode, and the ID label is cleared because a new customer has no
        ' ID yet.
        Me.TextBoxName.BorderStyle = BorderStyle.FixedSingle
        Me.TextBoxTel.BorderStyle = Me.TextBoxName.BorderStyle
        Me.TextBoxAddr.BorderStyle = Me.TextBoxName.BorderStyle
        Me.ButtonAddOk.Visible = True
        Me.TextBoxName.Focus()
    End Sub

    Private Sub ButtonAddOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddOk.Click
        ' Hidden at once and shown again only when the name is empty, so the user can retry.
        Me.ButtonAddOk.Visible = False

        Dim sql As String
        Try
            If Me.TextBoxName.Text.Length = 0 Then
                Me.Notification1.Text = "客户名称不能为空。"
                Me.Notification1.Visible = True
                Me.ButtonAddOk.Visible = True
                Me.TextBoxName.Focus()
                Exit Sub
            End If

            ' Single quotes are doubled, and the N prefix keeps non-ASCII text as Unicode.
            sql = "INSERT INTO Customers " _
           & "([CompanyName] " _
           & ",[Address],[Phone]) " _
           & "VALUES " _
           & "(N'" & Me.TextBoxName.Text.Replace("'", "''") & "'" _
           & ",N'" & Me.TextBoxAddr.Text.Replace("'", "''") & "',N'" & Me.TextBoxTel.Text.Replace("'", "''") & "')"

            ' The appended scope_identity makes the returned text the new ID; non-numeric text is
            ' taken as failure.
            sql = SQL_quiry1(sql & ";select scope_identity()", True)

            If IsNumeric(sql) Then

                MsgBox("添加客户完成" & vbCrLf & vbCrLf & "客户编号: " & sql)
                ' The new ID goes where a grid selection would, so closing with Yes returns it the
                ' same way.
                Me.LabelCID.Text = sql
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Me.Close()
            Else
                MsgBox("添加客户遇到错误,请检查远端主机是否连线.")
            End If

        Catch ex As Exception
            MsgBox("添加客户遇到错误,请检查远端主机是否连线." & ex.Message)
        End Try


    End Sub

   
End Class
