Partial Public Class OrderDetails1EditViewDialog

    ''' <summary>
    ''' One form is shared across all calls.
    ''' </summary>
    Private Shared defaultInstance As OrderDetails1EditViewDialog

    Private Sub OrderDetails1EditViewDialog_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Ensure that the latest changes are pending before closing the form.
        Me.OrderDetails1BindingSource.EndEdit()

    End Sub

    Public Shared Function Instance(ByVal bindingSource As BindingSource) As OrderDetails1EditViewDialog

        Cursor.Current = Cursors.WaitCursor

        If defaultInstance Is Nothing Then

            ' Create a new default instance of this form.
            defaultInstance = New OrderDetails1EditViewDialog

            ' Bound only when the instance is first created, so later calls with a different
            ' BindingSource still show the first list; only its position is copied.
            defaultInstance.OrderDetails1BindingSource.DataSource = bindingSource

        End If

        ' Focus should be given to the first TextBox on the Form.
        defaultInstance.编号TextBox.Focus()
        ' The reused form keeps its old scroll offset, so reset it.
        defaultInstance.AutoScrollPosition = New System.Drawing.Point(0, 0)

        ' Ensure the correct item is displayed. 
        defaultInstance.OrderDetails1BindingSource.Position = bindingSource.Position

        Cursor.Current = Cursors.Default

        Return defaultInstance
    End Function

End Class
