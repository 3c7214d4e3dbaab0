' Loads the employee list from the Config table of the remote SQL Server database into a combo
' box, showing UserID and keeping EmployeeID as the value. If FormCart.EmployeeID is non-zero,
' that employee is preselected. The first menu item ends the dialog with Yes, and the second ends
' it with Cancel. The Closing handler then turns the title bar's OK into Yes.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Public Class FormRemoteSelectEmploye

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FormRemoteSelectEmploye_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The title bar's ok closes with OK, which counts as the choice; a cancel or a plain close stays one.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub FormRemoteSelectEmploye_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.Default
        SetDataSource()
        Me.TextBoxRemark.Text = ""
        ' Zero stands for no employee chosen yet, so the combo keeps its default selection.
        If FormCart.EmployeeID <> 0 Then
            ComboBox1.SelectedValue = FormCart.EmployeeID
        End If

    End Sub

    Private Sub SetDataSource()
        Try
            Dim ds As New DataSet
            Dim connection As SqlConnection = New SqlConnection(ModuleMain.CusConnStr)
            ' Fill opens and closes the connection itself, so no explicit Open or Close is needed.
            Dim daEmploye As New SqlDataAdapter("SELECT EmployeeID,UserID  FROM Config", connection)
            daEmploye.Fill(ds, "Config")
            ComboBox1.DataSource = ds.Tables("Config")
            ComboBox1.DisplayMember = "UserID"
            ComboBox1.ValueMember = "EmployeeID"
        Catch ex As Exception
            ' On any load failure, the combo shows an error text instead of the list.
            ComboBox1.Text = "出错！！"
        End Try
    End Sub

End Class
