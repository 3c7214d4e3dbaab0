Public Class ProductsEditViewDialog

    'Instance management
    Private Shared defaultInstance As ProductsEditViewDialog

    Public Shared Function Instance( _
ByVal bindingSource As BindingSource) As ProductsEditViewDialog

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Create a new instance if one is not already available.
        If defaultInstance Is Nothing Then
            ' The dialog is created once and reused; only the first caller's binding source
            ' becomes its data source, while every call copies that caller's Position.
            defaultInstance = New ProductsEditViewDialog()

            'Set the data source on the form.
            defaultInstance.ProductsBindingSource.DataSource = bindingSource

        End If

        'Bring focus to the PID text box.
        defaultInstance.PIDTextBox.Focus()

        'Set AutoScrollPosition to (0, 0) to eliminate scrollbars when the form
        'closes and reopens.
        defaultInstance.AutoScrollPosition = New System.Drawing.Point(0, 0)

        'Set the current row (Position) to match the position of the given binding source.
        defaultInstance.ProductsBindingSource.Position = bindingSource.Position

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Return defaultInstance

    End Function

    Private Sub ProductsEditViewDialog_Closing( _
    ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing

        ' Pushes pending text-box edits into the current row; without this they stay uncommitted.
        Me.ProductsBindingSource.EndEdit()


    End Sub
End Class
