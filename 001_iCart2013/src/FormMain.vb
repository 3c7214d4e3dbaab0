' Acts as the application's start screen: it locates the local product database, opens or creates
' a settings database, and sends each button to a modal dialog form. Load starts a background
' thread (loadPLocal) that reads saved settings into shared variables, starts the remote
' connectivity test and, when enabled, preloads the local product table. TimerRemoteStatus polls
' the shared RemoteOnline flag and the preload result to update the status bar, and Activated and
' Deactivate turn that polling on and off. Closing asks for confirmation and closes the settings
' connection.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Threading

Public Class FormMain

    Private Sub ButtonLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLocal.Click

        Cursor.Current = Cursors.WaitCursor
        ' Only "PanHuo" opens FormStock; every other value, including the two named cases, opens
        ' FormOrderPIC.
        Select Case DefaultOrderType
            Case "PanHuo"
                FormStock.ShowDialog()
            Case "Pucharse"
                FormOrderPIC.ShowDialog()
            Case "Orders"
                FormOrderPIC.ShowDialog()
            Case Else
                FormOrderPIC.ShowDialog()
        End Select
    End Sub
    Private Sub ButtonRemote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRemote.Click
        Cursor.Current = Cursors.WaitCursor
        FormSync.ShowDialog()
    End Sub

    Private Sub FormMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        TimerRemoteStatus.Enabled = True

    End Sub

    Private Sub FormMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim msgin As String = "确定要退出吗?"
        FormDialog.LabelMsg.Text = msgin
        Dim result As DialogResult = FormDialog.ShowDialog()
        If result = Windows.Forms.DialogResult.Yes Then
            ' ConSetting is open here only if Load created setting.sdf this session or other code
            ' opened it; otherwise it is left as is.
            If ConSetting.State = ConnectionState.Open Then
                ConSetting.Close()
            End If
        Else
            ' Any answer other than Yes cancels the close, so the form stays open.
            e.Cancel = True
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        FormCart.ShowDialog()
    End Sub

    Private Sub FormMain_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        TimerRemoteStatus.Enabled = False
    End Sub
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The relative path is resolved against the working directory, not AppPath, so a
            ' missing file here is taken to mean the device runtime and switches to a full-screen
            ' form with no border, control box or menu.
            If Not File.Exists("ds_shop.sdf") Then
                IsMobileDevice = True

                WindowState = FormWindowState.Maximized
                FormBorderStyle = FormBorderStyle.None
                ControlBox = False
                Menu = Nothing
            End If
            ' The directory of the executing assembly's first module becomes the base for every
            ' data file and the photo folder below.
            AppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
            '打开系统环境缓存库
            If File.Exists(AppPath + "\ds_shop.sdf") Then
                ' The connection is only constructed here, not opened.
                ConLocal = New System.Data.SqlServerCe.SqlCeConnection("Data Source=" + AppPath + "\ds_shop.sdf;Persist Security Info=False;Max Database Size=1500;SSCE:Max Buffer Size=4096")
            Else
                Dim msgin As String = "本地数据库文件不存在！！"
                FormDialog.LabelMsg.Text = msgin
                Dim result As DialogResult = FormDialog.ShowDialog()
                ' Only Yes exits; any other answer lets loading continue with ConLocal never
                ' assigned. Mono's Application.Exit throws during Load, so the program is ended here.
                If result = Windows.Forms.DialogResult.Yes Then
                    Environment.Exit(0)
                    Exit Sub
                End If

            End If
        Catch ex As Exception

        End Try


        Try
            '初始化设置库
            If Not File.Exists(AppPath + "\setting.sdf") Then

                ' With no setting.sdf present, the database is created, opened and given a Config
                ' table of Name/Value rows. The connection stays open and is closed in
                ' FormMain_Closing.
                Dim SqlCeEngine1 As SqlCeEngine = New SqlCeEngine("Data Source =" + AppPath + "\setting.sdf")
                SqlCeEngine1.CreateDatabase()
                SqlCeEngine1.Dispose()
                ConSetting = New SqlCeConnection("Data Source=" + AppPath + "\setting.sdf;Persist Security Info=False;Max Database Size=100")
                ConSetting.Open()
                Dim cmd As SqlCeCommand = ConSetting.CreateCommand()
                cmd.CommandText = "CREATE TABLE Config([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY,[Name] [nvarchar](50) NULL,[Value] [nvarchar](250) NULL)"
                cmd.ExecuteNonQuery()

            Else
                ' When setting.sdf already exists, the connection is constructed but left closed.
                ConSetting = New SqlCeConnection("Data Source=" + AppPath + "\setting.sdf;Persist Security Info=False;Max Database Size=100")
            End If
        Catch ex As Exception

        End Try
        '初始化本地图片目录
        If Not Directory.Exists(AppPath + "\photo") Then
            Directory.CreateDirectory(AppPath + "\photo")
        End If

        ' Settings are read and the product table is preloaded on a separate thread, so the form
        ' appears without waiting for that work.
        Dim threadloadPLocal As System.Threading.Thread = New Threading.Thread(New ThreadStart(AddressOf loadPLocal))
        threadloadPLocal.Start()
        ' Reset to 0 before the test thread starts (from loadPLocal, once the saved connection is
        ' read) so the timer keeps polling until that thread reports 1 (online) or 2 (offline).
        RemoteOnline = 0
        TimerRemoteStatus.Enabled = True


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRemoteStatus.Tick


        ' A result of 1 or 2 is final and stops the timer. Activated turns it on again, so the
        ' next tick rewrites the text with fresh available memory.
        If RemoteOnline = 1 Then

            TimerRemoteStatus.Enabled = False
            StatusBar1.Text = "远程在线  可用内存" + NowMemory()

        ElseIf RemoteOnline = 2 Then

            TimerRemoteStatus.Enabled = False
            StatusBar1.Text = "远程离线  可用内存" + NowMemory()

        End If
        If Not localPtable2 Is Nothing And Not StatusBar1.Text.EndsWith(" 预载完成") Then
            StatusBar1.Text += " 预载完成"
        End If
    End Sub

    Private Sub loadPLocal()
        Try
            Dim val As String = ""
            ' Each key that is absent leaves the shared variable at its current value. All reads
            ' share one Try, so a failing CInt or CBool skips every key read after it.
            val = GetSettings("CusConnectionString")
            If val IsNot Nothing Then
                CusConnectionString1 = val
            End If

            val = GetSettings("DB_name")
            If val IsNot Nothing Then
                DateBaseName = val
            End If

            val = GetSettings("CusConnectionString2Txt")
            ' Labels for connections two to four fall back to fixed Chinese captions when no
            ' setting is saved.
            CusConnectionString2Txt = IIf(val Is Nothing, "连接二", val)

            val = GetSettings("CusConnectionString3Txt")
            CusConnectionString3Txt = IIf(val Is Nothing, "连接三", val)

            val = GetSettings("CusConnectionString4Txt")
            CusConnectionString4Txt = IIf(val Is Nothing, "连接四", val)

            val = GetSettings("CusConnectionString2")
            If val IsNot Nothing Then

                CusConnectionString2 = val

            End If
            val = GetSettings("CusConnectionString3")
            If val IsNot Nothing Then

                CusConnectionString3 = val

            End If

            val = GetSettings("CusConnectionString4")
            If val IsNot Nothing Then

                CusConnectionString4 = val

            End If
            val = GetSettings("DefaultOrderType")
            If val IsNot Nothing Then

                DefaultOrderType = val


            End If
            ' A stored value of "Order" is mapped to "Orders" so that it matches the case name
            ' used in ButtonLocal_Click.
            If DefaultOrderType = "Order" Then
                DefaultOrderType = "Orders"

            End If
            val = GetSettings("FontSize")
            If val IsNot Nothing Then

                FontSize = CInt(val)


            End If
            val = GetSettings("DBPath")
            If val IsNot Nothing Then

                DBPath = val


            End If
            val = GetSettings("InitDBlocal")
            If val IsNot Nothing Then

                InitDBlocal = CBool(val)


            End If
            val = GetSettings("remoteStockFiter")
            If val IsNot Nothing Then

                remoteStockFiter = val

            End If
        Catch ex As Exception

        End Try
        ' This runs outside the Try, so the remote test starts even if reading the settings
        ' failed. It then sets RemoteOnline for the timer.
        Dim threadTestRemText As System.Threading.Thread = New Threading.Thread(New ThreadStart(AddressOf TestRemoteInit))
        threadTestRemText.Start()


        ' The preload happens only when the InitDBlocal setting is true. LoadingLocalDate is
        ' cleared once loadTableLocal2 returns.
        If InitDBlocal Then

            Dim sqlp As String = "SELECT   PID, BarCode, UserCode, ProductName, PricePurchase, UnitPrice, UnitsInStock, Image FROM Products"
            loadTableLocal2(sqlp.Replace("ProductID", "PID"), True, True)
            LoadingLocalDate = False

        End If
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        FormTest.ShowDialog()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        Cursor.Current = Cursors.WaitCursor
        FormTest.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSent.Click
        Cursor.Current = Cursors.WaitCursor
        FormCart.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub FormMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The form height minus the status bar is split into fifths. For example, a height of 320
        ' and a status bar of 20 give 300 / 5 + 1 = 61, so the other three buttons are 62 and Exit
        ' is 51, or 11 when not on the mobile device.
        ButtonLocal.Height = CInt((Me.Height - StatusBar1.Height) / 5 + 1)
        ButtonRemote.Height = ButtonLocal.Height + 1
        ButtonFind.Height = ButtonLocal.Height + 1
        ButtonSent.Height = ButtonLocal.Height + 1
        ButtonExit.Height = ButtonLocal.Height - 10
        If Not IsMobileDevice Then
            ButtonExit.Height -= 40
        End If
        ' The link label is placed 2 pixels below the status bar's top so that it sits over the
        ' status bar.
        LinkLabel1.Top = StatusBar1.Top + 2
    End Sub

    Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Up Then

        End If
        If e.KeyCode = Keys.Down Then

        End If
        If e.KeyCode = Keys.Left Then

        End If
        If e.KeyCode = Keys.Right Then

        End If
        If e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub ComboBoxLeng_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ControlApplet.ShowApplet(ControlApplet.AppletType.RegionalSettings)
        Me.Close()

    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' Me.Close raises Closing, so the exit confirmation still appears after the applet is
        ' shown, and any answer other than Yes keeps the form open.
        ControlApplet.ShowApplet(ControlApplet.AppletType.RegionalSettings)
        Me.Close()
    End Sub
End Class
