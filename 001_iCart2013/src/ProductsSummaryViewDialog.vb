''' <summary>
''' A product summary form kept as one shared instance. Instance creates it once, binds its own
''' binding source to the caller's, and on each call resets the scroll and copies the current record
''' position. The constructor hooks data-bound Visible properties so that null fields hide their
''' controls. The Edit menu opens the edit dialog on the same binding source and then closes this
''' form.
''' </summary>
Public Class ProductsSummaryViewDialog

    Private Shared defaultInstance As ProductsSummaryViewDialog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AttachVisibilityBindings(Me.Controls)
    End Sub

    ''' <summary>
    ''' Only the direct children in the collection are scanned, not controls nested inside panels.
    ''' Update mode Never stops the Boolean made by formatting from being written back to the data
    ''' field.
    ''' </summary>
    Public Sub AttachVisibilityBindings(ByVal controls As Control.ControlCollection)
        Dim c As Integer
        For c = 0 To controls.Count - 1
            If controls(c).DataBindings("Visible") IsNot Nothing Then
                AddHandler controls(c).DataBindings("Visible").Format, New System.Windows.Forms.ConvertEventHandler(AddressOf Me.Visibility_Format)
                controls(c).DataBindings("Visible").DataSourceUpdateMode = DataSourceUpdateMode.Never
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any value other than DBNull shows the control, including zero or an empty string.
    ''' </summary>
    Public Sub Visibility_Format(ByVal sender As Object, _
            ByVal e As ConvertEventArgs)
        If e.Value Is DBNull.Value Then
            e.Value = False
        Else
            e.Value = True
        End If
    End Sub

    Public Shared Function Instance(ByVal bindingSource As BindingSource) As ProductsSummaryViewDialog
        Cursor.Current = Cursors.WaitCursor
        ' Later calls keep the data source set here and copy only Position.
        If (defaultInstance Is Nothing) Then
            defaultInstance = New ProductsSummaryViewDialog
            defaultInstance.ProductsBindingSource.DataSource = bindingSource
        End If
        defaultInstance.AutoScrollPosition = New Point(0, 0)
        defaultInstance.ProductsBindingSource.Position = bindingSource.Position
        Cursor.Current = Cursors.Default
        Return defaultInstance
    End Function

    Private Sub EditMenuItemMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItemMenuItem.Click
        Dim productsEditViewDialog As ProductsEditViewDialog
        productsEditViewDialog = ProductsEditViewDialog.Instance(Me.ProductsBindingSource)
        productsEditViewDialog.ShowDialog()
        Me.Close()
    End Sub

    Private Sub ProductsSummaryViewDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Up Then
            ' AutoScrollPosition reads back negative, so negating Y gives the current offset;
            ' reading (0,-40) sets 24, moving up 16 pixels.
            Me.AutoScrollPosition = New Point(0, -Me.AutoScrollPosition.Y - 16)
            e.Handled = True
        End If

        If e.KeyCode = Keys.Down Then
            Me.AutoScrollPosition = New Point(0, -Me.AutoScrollPosition.Y + 16)
            e.Handled = True
        End If

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
