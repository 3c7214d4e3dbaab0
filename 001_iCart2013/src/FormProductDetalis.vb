Public Class FormProductDetalis
    Public nowPos As Integer = 0
    Private Sub PictureBoxRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub DataGridViewSQLResult_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' 下一个
        nowPos = nowPos + 1
        showProduct()

    End Sub
    ''' <summary>
    ''' Shows the grid row at nowPos, kept to the first or last row when a step goes past either end.
    ''' DataGrid.Item takes the row first, then the column.
    ''' </summary>
    Public Sub showProduct()
        nowPos = Math.Max(0, Math.Min(nowPos, BindingContext(DataGridViewSQLResult.DataSource).Count - 1))
        Dim dp As Integer = nowPos
        Dim theArray() As Byte

        Try
            ' Columns 3, 1, 2, 6 and 5 fill name, barcode, item code, stock and price; an empty
            ' cell shows as empty text. If one read fails, the rest are skipped and those labels
            ' keep their earlier text.
            LabelP1.Text = Me.DataGridViewSQLResult.Item(dp, 3).ToString
            LabelP2.Text = Me.DataGridViewSQLResult.Item(dp, 1).ToString
            LabelP3.Text = Me.DataGridViewSQLResult.Item(dp, 2).ToString
            LabelP4.Text = Me.DataGridViewSQLResult.Item(dp, 6).ToString
            LabelP5.Text = FormatNumber_SaleDiamelBits(Me.DataGridViewSQLResult.Item(dp, 5).ToString)
        Catch ex As Exception

        End Try

        ' Column 7 holds the photo as image bytes; a row without one shows no photo. The photo
        ' shown before is released first.
        If PictureBoxRemote.Image IsNot Nothing Then PictureBoxRemote.Image.Dispose()
        If Me.DataGridViewSQLResult.Item(dp, 7) IsNot DBNull.Value Then

            theArray = DataGridViewSQLResult.Item(dp, 7)
            Dim ms As New System.IO.MemoryStream(theArray)
            PictureBoxRemote.Image = New Bitmap(ms)
        Else
            PictureBoxRemote.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see keys before the focused control. Left and Right step like the
    ''' buttons.
    ''' </summary>
    Private Sub FormProductDetalis_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Up Then
            ' 上箭头

        End If
        If e.KeyCode = Keys.Down Then
            ' 下箭头

        End If
        If e.KeyCode = Keys.Left Then

            ' 靠左

            nowPos = nowPos - 1
            showProduct()

        End If
        If e.KeyCode = Keys.Right Then

            ' 靠右
            nowPos = nowPos + 1
            showProduct()
        End If

        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ButtonPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPre.Click
        nowPos = nowPos - 1
        showProduct()

    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        nowPos = nowPos + 1
        showProduct()
    End Sub
End Class
