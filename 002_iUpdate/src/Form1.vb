Imports System.Threading
Imports System.Reflection
Imports System.IO
Imports System.Net
Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Directory holding the running assembly's first module; DownFile writes beside this program,
    ''' so the downloaded executable replaces the copy in the same folder.
    ''' </summary>
    Dim AppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
#End Region
    ''' <summary>
    ''' Countdown shared with Timer1_Tick, which lowers it by one per tick and exits the application
    ''' at zero, so the app quits ten ticks after a successful update.
    ''' </summary>
    Dim TimeOut As Integer = 10
    ' 当用户选择程序的主入口点时，Main 过程开始执行。
    ' 请使用项目的“属性”对话框设置主窗体。
    Shared Sub Main()
        Application.Run(Form1)
    End Sub
    '下载函数: 先写到 Filename.new,全部下载完才替换 Filename
    Shared Sub DownFile(ByVal URL As String, ByVal Filename As String, ByVal Prog As ProgressBar, ByVal Txt As StatusBar)
        Prog.Visible = True
        Dim request As HttpWebRequest = HttpWebRequest.Create(URL)
        Dim response As HttpWebResponse = request.GetResponse()
        Dim osize As Long = response.ContentLength
        ' ContentLength is -1 when the server sends no length; the bar then never advances and the
        ' completeness check below is skipped.
        If osize >= 0 Then Prog.Maximum = osize
        Dim st As Stream = response.GetResponseStream()
        Dim so As Stream = New FileStream(Filename & ".new", FileMode.Create)
        Dim hasRead As Long = 0
        ' A VB array bound is the upper index, so this buffer holds 1025 bytes.
        Dim by(1024) As Byte
        Dim getByte As Integer = st.Read(by, 0, by.Length)
        While getByte > 0
            hasRead = getByte + hasRead
            ' The download runs on the UI thread, so DoEvents lets the form repaint and react
            ' between reads.
            Application.DoEvents()
            so.Write(by, 0, getByte)
            If osize >= 0 Then Prog.Value = hasRead
            getByte = st.Read(by, 0, by.Length)
            Application.DoEvents()
            ' Dividing by 1024 and 102.4 gives tenths of a megabyte before the final /10; e.g.
            ' 1,572,864 bytes gives 15, shown as 1.5MB.
            Txt.Text = "下载更新 " & CStr(CInt(hasRead / 1024 / 102.4) / 10).PadLeft(3) & "/" & CStr(CInt(osize / 1024 / 102.4) / 10).PadLeft(3) & "MB"
        End While
        Prog.Visible = False
        Txt.Text = "完成更新 " & CStr(CInt(osize / 1024 / 102.4) / 10).PadLeft(3) & "MB"
        so.Close()
        st.Close()
        ' Both streams are closed first so the .new file is released; on a short read the target
        ' file is left unchanged.
        If osize >= 0 And hasRead <> osize Then Throw New IOException("下载不完整")
        File.Copy(Filename & ".new", Filename, True)
        File.Delete(Filename & ".new")
    End Sub

    Private Sub Form1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ProgressBarLoadProducts.Visible = True
        Try
            ' Failure to fetch the public address is ignored and leaves the label as it was.
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://updates.example/ip"), HttpWebRequest)
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim Stream As Stream = response.GetResponseStream
            Dim Reader As New StreamReader(Stream, System.Text.Encoding.Default)
            Me.LabelIP.Text = Reader.ReadToEnd
            Stream.Close()
        Catch ex As Exception
        End Try
        Try
            Me.LabelIP.Text &= "      " & Dns.GetHostName
        Catch ex As Exception
        End Try
        Application.DoEvents()
        Try
            DownFile("http://updates.example/cusfile/iCart2013.exe", AppPath & "\iCart2013.exe", Me.ProgressBarLoadProducts, Me.StatusBar1)
        Catch ex As Exception
            '下载失败: 程序保持原样,不显示 END
            Me.StatusBar1.Text = ex.Message
            Exit Sub
        End Try
        ' Reached only when DownFile neither threw nor returned early, so the countdown starts
        ' only after the file was replaced.
        Me.Text = "END"
        Timer1.Enabled = True
    End Sub

    Private Sub StatusBar1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TimeOut -= 1
        Me.StatusBar1.Text = "更新已完成." & TimeOut & "..."
        Application.DoEvents()
        If TimeOut = 0 Then
            Application.Exit()
        End If
    End Sub

    Private Sub Label1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.ParentChanged

    End Sub
End Class
