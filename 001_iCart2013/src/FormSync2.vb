' Runs a product sync on the UI thread while a timer reports its progress through shared public
' fields. ButtonSync_Click enables Timer2 and calls check_update. check_update updates
' UpdateProductInfo, UpdateProductMax and UpdateProductVal, and calls Application.DoEvents so that
' timer ticks and a second button click can run. Timer2_Tick_1 copies these fields into LabelInfo
' and ProgressBar1. It stops itself once UpdateProductVal reaches the sentinel -10, which every
' exit path of check_update sets.
Partial Public Class FormSync2
    Public UpdateProductInfo As String = ""
    Public UpdateProductMax As Integer = 0
    Public UpdateProductVal As Integer = 0
    Public StopProcess As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub check_update()
        Try
            UpdateProductVal = 0
            UpdateProductInfo = "检查更新"
            Application.DoEvents()

            ' The caption doubles as state: while it shows the stop text, a run is in progress.
            If ButtonSync.Text = "停止" Then
                StopProcess = True
            Else
                StopProcess = False
                ButtonSync.Text = "同步数据"
            End If
            ButtonSync.Text = "停止"

            '同步图片
            Dim mysqlQuiry As String

            Dim imgCount As Integer
            mysqlQuiry = "select BarCode,Picture From Products"

            DataGridViewRemoteP.DataSource = loadTable(mysqlQuiry, True)
            Application.DoEvents()
            Dim i, y As Integer
            y = 0
            imgCount = 0
            UpdateProductVal = 0
            ' A count that CInt cannot convert throws, and the catch below then ends the run with
            ' the error text.
            UpdateProductMax = CInt(SQL_quiry1("select count(BarCode) as pcount from Products", True))

            For i = 0 To UpdateProductMax - 1
                If StopProcess = True Then
                    UpdateProductVal = -10
                    ' Resets the flag before leaving, so the next click starts a fresh run.
                    StopProcess = False
                    ButtonSync.Text = "同步数据"
                    MsgBox("同步被中断")
                    Exit Sub
                End If
                UpdateProductVal = UpdateProductVal + 1
                ' Lets the stop click and the progress timer run between products.
                Application.DoEvents()
            Next

            If (y = 0 And imgCount = 0) Then
                UpdateProductInfo = "您的数据已经是最新！"
                UpdateProductVal = -10
                Exit Sub
            End If
            UpdateProductInfo = "新[" & imgCount & "] 改[" & y & "]"
            UpdateProductVal = -10

        Catch ex As Exception
            UpdateProductVal = -10
            UpdateProductInfo = "错误"
        End Try
    End Sub

    Private Sub ButtonSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSync.Click
        ' A click during a run only raises StopProcess. The loop in check_update notices it on its
        ' next pass, after DoEvents has let this handler run.
        If ButtonSync.Text = "停止" Then StopProcess = True : Exit Sub
        Timer2.Enabled = True
        check_update()
        Return

    End Sub
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Timer2_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Try
            ' -10 is the finish signal. The timer shows the final text, restores the caption and
            ' disables itself.
            If UpdateProductVal = -10 Then
                LabelInfo.Text = UpdateProductInfo
                StopProcess = False
                ButtonSync.Text = "同步数据"
                Timer2.Enabled = False
            Else
                LabelInfo.Text = UpdateProductInfo
                ProgressBar1.Maximum = UpdateProductMax
                ' A value above the maximum throws, and the catch then ends polling the same way
                ' as the finish signal.
                ProgressBar1.Value = UpdateProductVal
            End If
            Application.DoEvents()
        Catch ex As Exception
            LabelInfo.Text = UpdateProductInfo
            StopProcess = False
            ButtonSync.Text = "同步数据"
            Timer2.Enabled = False
        End Try
    End Sub
    Private Sub TimerClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TimerClose_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        ' Disabled before closing, so the form is closed only once even if another tick is queued.
        TimerClose.Enabled = False
        Me.Close()
    End Sub
End Class
