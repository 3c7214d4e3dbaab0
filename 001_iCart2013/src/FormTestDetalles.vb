''' <summary>
''' A details form whose menu item closes it, and whose picture, when clicked, opens in a photo
''' viewer dialog.
''' </summary>
Public Class FormTestDetalles

    Private Sub EditMenuItemMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A new Bitmap is built from the shown image and set before ShowDialog, so the viewer has
        ' it when it opens.
        FormPhotoViewer.backGroundImage = New Bitmap(PictureBox1.Image)
        FormPhotoViewer.ShowDialog()
    End Sub
End Class
