''' <summary>
''' Shows the bitmap assigned to backGroundImage full screen, with no border or menu, and closes on
''' any click on the form; the field must be set before the form first paints.
''' </summary>
Public Class FormPhotoViewer

    Public backGroundImage As Bitmap

    Private Sub FormPhotoViewer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

    Private Sub FormPhotoViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Menu = Nothing
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Maps the whole source bitmap onto the client rectangle, so the image stretches to the
        ' window's shape.
        e.Graphics.DrawImage(backGroundImage, Me.ClientRectangle, _
        New Rectangle(0, 0, backGroundImage.Width, backGroundImage.Height), GraphicsUnit.Pixel)
    End Sub 'OnPaint 

End Class
