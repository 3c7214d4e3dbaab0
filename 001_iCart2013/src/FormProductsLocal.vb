''' <summary>
''' Fills the local Products table when the form opens. The shared binding source is handed to an
''' edit dialog for new rows and to a summary dialog on grid clicks. Pending edits are written back
''' when the form closes.
''' </summary>
Public Class FormProductsLocal

    Private Sub FormProductsLocal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captures the start time before Fill so that the message box can show it beside the end
        ' time.
        Dim msg As String = Now
        Me.ProductsTableAdapter.Fill(Me.Ds_shopDataSet.Products)
        MsgBox(msg + "    结束  " + Now())
    End Sub

    Private Sub NewMenuItemMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewMenuItemMenuItem.Click
        Me.ProductsBindingSource.AddNew()
        ' Mono's AddNew, unlike .NET's, leaves Position where it was.
        Me.ProductsBindingSource.Position = Me.ProductsBindingSource.Count - 1
        ' The dialog gets the same binding source, so it works on the row just made current.
        Dim objDialog As ProductsEditViewDialog = ProductsEditViewDialog.Instance(Me.ProductsBindingSource)
        objDialog.ShowDialog()
    End Sub

    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGrid1.Click
        Dim objDialog As ProductsSummaryViewDialog = ProductsSummaryViewDialog.Instance(Me.ProductsBindingSource)
        objDialog.ShowDialog()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        FormOrderPIC.Show()
    End Sub

    Private Sub FormProductsLocal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' What the dialogs left pending is written to the local Products.
        Me.ProductsBindingSource.EndEdit()
        Me.ProductsTableAdapter.Update(Me.Ds_shopDataSet.Products)
    End Sub
End Class
