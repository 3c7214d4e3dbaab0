' Holds preset and startup logic for the sync form. DownFile streams an HTTP response to a ".new"
' file beside the target, reports progress and then overwrites the target. The preset handler
' turns a choice in ComboBoxDefaultConnecting into a server string, a reset database list and
' credentials. The load handler copies the current combo texts into ServerName and DB_nameD, sets
' the status bar and menus from RemoteOnline, and may jump to the fourth tab and call
' SendDateProcess.
Imports iCart2013.ModuleMain
Imports System.Data.SqlClient
Partial Public Class FormSync
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Downloads URL synchronously into Filename while showing byte progress in Prog and MB
    ''' progress in Txt. The bar is hidden again only when the read loop ends normally. The file is
    ''' written as Filename.new and takes the place of Filename only once the whole body is in.
    ''' </summary>
    Public Shared Sub DownFile(ByVal URL As String, ByVal Filename As String, ByVal Prog As ProgressBar, ByVal Txt As StatusBar)
        Prog.Visible = True
        Dim response As System.Net.HttpWebResponse
        Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(URL), System.Net.HttpWebRequest)
        response = CType(request.GetResponse(), System.Net.HttpWebResponse)
        Dim iLength As Long = response.ContentLength
        ' Progress is counted in bytes, so Maximum is the body length the response reports; -1 when
        ' the response gives none, and then the bar is left as it is.
        If iLength >= 0 Then Prog.Maximum = CInt(iLength)
        Dim responseStream As System.IO.Stream = response.GetResponseStream()
        ' FileMode.Create replaces any earlier unfinished download.
        Dim fileStream As System.IO.Stream = New System.IO.FileStream(Filename & ".new", System.IO.FileMode.Create)
        Dim iStartPos As Long = 0
        '------定义一个1K的缓冲--------
        Dim btArray(1024) As Byte
        '-----定义一个读取缓冲的字节数-------
        Dim intSize As Integer
        intSize = responseStream.Read(btArray, 0, btArray.Length)
        While intSize > 0
            iStartPos = intSize + iStartPos
            ' DoEvents keeps the form repainting during this blocking loop, but it also lets other
            ' handlers run in the middle of the download.
            Application.DoEvents()
            '------写入缓冲到文件-----
            fileStream.Write(btArray, 0, intSize)
            If iLength >= 0 Then Prog.Value = CInt(iStartPos)
            intSize = responseStream.Read(btArray, 0, btArray.Length)
            Application.DoEvents()
            ' The shown figure is megabytes to one decimal: 3,670,016 bytes / 1024 / 102.4 = 35,
            ' and 35 / 10 = 3.5. With an unknown length (-1) the total shows as 0.
            Txt.Text = "下载更新 " + (CStr(CInt(iStartPos / 1024 / 102.4) / 10).PadLeft(3)) + "/" + (CStr(CInt(iLength / 1024 / 102.4) / 10).PadLeft(3)) + "MB"
        End While

        Prog.Visible = False
        '-----显示完成---
        fileStream.Close()
        responseStream.Close()
        ' A short body raises the error before the copy, so the target keeps its old content and
        ' the ".new" file stays on disk.
        If iLength >= 0 And iStartPos <> iLength Then Throw New System.IO.IOException("下载不完整")
        ' Copy-then-delete rather than a move, so an existing Filename is overwritten.
        System.IO.File.Copy(Filename & ".new", Filename, True)
        System.IO.File.Delete(Filename & ".new")
    End Sub

    Private Sub ComboBoxDefaultConnecting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDefaultConnecting.SelectedIndexChanged

        ' Each branch rebuilds ComboBoxDBname with the same two items and selects the first. The
        ' branches differ only in the server text and how the password is chosen.
        Select Case ComboBoxDefaultConnecting.SelectedIndex
            Case 0
                ComboBoxServerName.Text = CusConnectionString1
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = SqlPassword
            Case 1
                ComboBoxServerName.Text = CusConnectionString2
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = SqlPassword
            Case 2
                ComboBoxServerName.Text = CusConnectionString3
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = SqlPassword
            Case 3
                ComboBoxServerName.Text = CusConnectionString4
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = SqlPassword
            Case 4
                ' InputBox returns an empty string on Cancel, so Cancel also takes the early
                ' Return and leaves the earlier server and credentials unchanged.
                Dim SN As String = InputBox("请输入服务器IP或者名称", "Server IP", ".")
                If SN.Length = 0 Then
                    MsgBox("输入不正确", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Text)
                    Return
                End If
                Dim PP As String = InputBox("请输入SQL服务器Port", "Port", My_Settings_RemotePort)
                ComboBoxServerName.Text = SN & "," & PP & ",ds_shop"
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = InputBox("请输入sa密码", "sa密码", SqlPassword)
            ' Any other index copies the combo's own text as the server string.
            Case Else
                ComboBoxServerName.Text = ComboBoxDefaultConnecting.Text
                ComboBoxDBname.Items.Clear()
                ComboBoxDBname.Items.Add("ds_shop")
                ComboBoxDBname.Items.Add("刷新")
                ComboBoxDBname.SelectedIndex = 0
                user_name = SqlUser
                password = SqlPassword

        End Select

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "远程"
        ' These are read once at load, so later combo changes do not reach ServerName or DB_nameD
        ' through this handler.
        ServerName = ComboBoxServerName.Text
        DB_nameD = ComboBoxDBname.Text
        TimerInit.Enabled = True
        ' Only 1 and 2 change the status text. Value 2 also disables both record-update controls,
        ' and any other value leaves the status bar and these controls alone.
        If RemoteOnline = 1 Then
            StatusBar1.Text = "远端主机在线  可用内存" + NowMemory()
        ElseIf RemoteOnline = 2 Then
            MenuItemUpdateRecord.Enabled = False
            ButtonUpdateRecord.Enabled = False
            StatusBar1.Text = "远端主机离线  可用内存" + NowMemory()
        End If
        MenuItem5.Enabled = False
        MenuItem4.Enabled = False
        TabControl1.SelectedIndex = 0
        ' The second index assignment overrides the first, so the form opens on the fourth tab
        ' before SendDateProcess runs.
        If sentDates Then
            TabControl1.SelectedIndex = 3

            SendDateProcess()

        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveStr.Click
        ' The Save button only forwards to connectSQlserver with True.
        connectSQlserver(True)
    End Sub

End Class
