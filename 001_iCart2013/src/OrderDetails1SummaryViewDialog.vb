''' <summary>
''' Shows one order-details record in a scrollable form, with a single shared instance that callers
''' fetch through Instance. The form binds to the caller's BindingSource and moves to the caller's
''' current record. Bound "Visible" values become True or False depending on whether the field is
''' DBNull, so empty fields stay hidden. Up and Down keys scroll the form, and the edit menu item
''' hands the same binding source to the edit dialog.
''' </summary>
Public Class OrderDetails1SummaryViewDialog
#Region "Visibility"
    Public Sub AttachVisibilityBindings(ByVal controls As System.Windows.Forms.Control.ControlCollection)
        Dim c As Integer = 0

        ' Only direct children of the passed collection are visited; controls nested inside
        ' containers are not walked.
        For c = 0 To controls.Count - 1
            If IsNothing(controls(c).DataBindings("Visible")) = False Then
                AddHandler controls(c).DataBindings("Visible").Format, AddressOf Visibility_Format
                ' Never stops the computed Boolean from being written back into the data field.
                controls(c).DataBindings("Visible").DataSourceUpdateMode = Windows.Forms.DataSourceUpdateMode.Never
            End If
        Next
    End Sub

    Public Sub Visibility_Format(ByVal sender As Object, ByVal e As ConvertEventArgs)
        ' A DBNull field gives False and any other value gives True, so a control with a value is
        ' shown.
        If e.Value Is DBNull.Value Then
            e.Value = False
        Else
            e.Value = True
        End If
    End Sub
#End Region

#Region "Instance Handling"
    Private Shared defaultInstance As OrderDetails1SummaryViewDialog

    Public Shared Function Instance(ByVal bindingSource As BindingSource) As OrderDetails1SummaryViewDialog
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The data source is assigned only when the instance is first created; later calls copy
        ' only the Position.
        If defaultInstance Is Nothing Then
            defaultInstance = New OrderDetails1SummaryViewDialog
            defaultInstance.OrderDetails1BindingSource.DataSource = bindingSource

        End If
        defaultInstance.AutoScrollPosition = New System.Drawing.Point(0, 0)
        defaultInstance.OrderDetails1BindingSource.Position = bindingSource.Position
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return defaultInstance
    End Function

    ''' <summary>
    ''' InitializeComponent must run first so the controls and their bindings exist before handlers
    ''' are attached.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AttachVisibilityBindings(Me.Controls)

    End Sub

#End Region

    Private Sub EditMenuItemMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItemMenuItem.Click
        Dim editForm As OrderDetails1EditViewDialog
        ' The edit dialog gets this form's binding source, and this form closes after the modal
        ' edit returns.
        editForm = OrderDetails1EditViewDialog.Instance(Me.OrderDetails1BindingSource)
        editForm.ShowDialog()
        Me.Close()
    End Sub



    Private Sub OrderDetails1SummaryViewDialog_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Up) Then
            ' The AutoScrollPosition getter reports negative offsets, so -Y is the current scroll;
            ' at Y = -32 this sets 16.
            Me.AutoScrollPosition = New System.Drawing.Point(0, -Me.AutoScrollPosition.Y - 16)
            e.Handled = True
        End If

        If (e.KeyCode = Keys.Down) Then
            Me.AutoScrollPosition = New System.Drawing.Point(0, -Me.AutoScrollPosition.Y + 16)
            e.Handled = True
        End If

    End Sub



    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
