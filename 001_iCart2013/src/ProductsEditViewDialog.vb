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

            ' Mono's binding, unlike .NET's, does not parse an empty box into DBNull, and closing
            ' the form validates every box: an empty ID (every local product has none) kept it open.
            For Each c As Control In defaultInstance.Controls
                For Each b As Binding In c.DataBindings
                    AddHandler b.Parse, AddressOf EmptyToNull
                Next
            Next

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

    Private Shared Sub EmptyToNull(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If "".Equals(e.Value) Then e.Value = DBNull.Value
    End Sub

    Private Sub ProductsEditViewDialog_Closing( _
    ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing

        ' Pushes pending text-box edits into the current row; without this they stay uncommitted.
        Me.ProductsBindingSource.EndEdit()


    End Sub
End Class
