Partial Class FormSync
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItemConStr = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItemUpdate = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItemUpdateRecord = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.TabPageConStr = New System.Windows.Forms.TabPage()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ButtonUpdateRecord = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ButtonSaveStr = New System.Windows.Forms.Button()
        Me.LabelLoadDBname = New System.Windows.Forms.Label()
        Me.ComboBoxDBname = New System.Windows.Forms.ComboBox()
        Me.ComboBoxServerName = New System.Windows.Forms.TextBox()
        Me.ComboBoxDefaultConnecting = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonLoadDNname = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageData = New System.Windows.Forms.TabPage()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.TextBoxFind = New System.Windows.Forms.TextBox()
        Me.PictureBoxRemote = New System.Windows.Forms.PictureBox()
        Me.ComboBoxTbName = New System.Windows.Forms.ComboBox()
        Me.DataGridViewSQLResult = New System.Windows.Forms.DataGrid()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SetPanel32 = New System.Windows.Forms.Panel()
        Me.CheckBoxrRemoteStockFiter = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxFontSize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Set_Panel8 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Set_ButtonDownload = New System.Windows.Forms.Button()
        Me.Set_TextBoxAppPath = New System.Windows.Forms.TextBox()
        Me.Set_Label001 = New System.Windows.Forms.Label()
        Me.Set_Panel7 = New System.Windows.Forms.Panel()
        Me.Set_ConStr_TextBox4 = New System.Windows.Forms.TextBox()
        Me.Set_ButtonConStr4 = New System.Windows.Forms.Button()
        Me.Set_TextBoxConStr4 = New System.Windows.Forms.TextBox()
        Me.Set_ConStr_ButtonOK4 = New System.Windows.Forms.Button()
        Me.Set_Panel6 = New System.Windows.Forms.Panel()
        Me.Set_ConStr_TextBox3 = New System.Windows.Forms.TextBox()
        Me.Set_ButtonConStr3 = New System.Windows.Forms.Button()
        Me.Set_TextBoxConStr3 = New System.Windows.Forms.TextBox()
        Me.Set_ConStr_ButtonOK3 = New System.Windows.Forms.Button()
        Me.Set_Panel4 = New System.Windows.Forms.Panel()
        Me.Set_ConStr_TextBox2 = New System.Windows.Forms.TextBox()
        Me.Set_ButtonConStr2 = New System.Windows.Forms.Button()
        Me.Set_TextBoxConStr2 = New System.Windows.Forms.TextBox()
        Me.Set_ConStr_ButtonOK2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Set_Panel5 = New System.Windows.Forms.Panel()
        Me.Set_ConStr_TextBox1 = New System.Windows.Forms.TextBox()
        Me.Set_ButtonConStr1 = New System.Windows.Forms.Button()
        Me.Set_TextBoxConStr1 = New System.Windows.Forms.TextBox()
        Me.Set_ConStr_ButtonOK1 = New System.Windows.Forms.Button()
        Me.Set_Panel001 = New System.Windows.Forms.Panel()
        Me.Set_DefaultOrderTypeComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Set_Label10 = New System.Windows.Forms.Label()
        Me.Set_ButtonSave = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBoxAddModi = New System.Windows.Forms.TextBox()
        Me.ButtonSentDates = New System.Windows.Forms.Button()
        Me.ProgressBarLoadProducts = New System.Windows.Forms.ProgressBar()
        Me.TimerInit = New System.Windows.Forms.Timer()
        Me.TimerRefresh = New System.Windows.Forms.Timer()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabPageConStr.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageData.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SetPanel32.SuspendLayout()
        Me.Set_Panel8.SuspendLayout()
        Me.Set_Panel7.SuspendLayout()
        Me.Set_Panel6.SuspendLayout()
        Me.Set_Panel4.SuspendLayout()
        Me.Set_Panel5.SuspendLayout()
        Me.Set_Panel001.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem15)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem1.Text = "常用功能"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "查找商品"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "商品表"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItemConStr)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem19)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem14)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem18)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem2.MenuItems.Add(Me.MenuItemUpdate)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.Text = "连接"
        '
        'MenuItemConStr
        '
        Me.MenuItemConStr.Text = "连接字符串"
        '
        'MenuItem19
        '
        Me.MenuItem19.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "保存连接字符串2"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "保存连接字符串3"
        '
        'MenuItem18
        '
        Me.MenuItem18.Text = "保存连接字符串4"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "-"
        '
        'MenuItemUpdate
        '
        Me.MenuItemUpdate.Text = "在线更新"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "测试"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "退出"
        '
        'MenuItem15
        '
        Me.MenuItem15.MenuItems.Add(Me.MenuItemUpdateRecord)
        Me.MenuItem15.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem15.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem15.Text = "点货"
        '
        'MenuItemUpdateRecord
        '
        Me.MenuItemUpdateRecord.Text = "数据更新"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "-"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "点货"
        '
        'tabPageConStr
        '
        Me.TabPageConStr.Controls.Add(Me.LinkLabel2)
        Me.TabPageConStr.Controls.Add(Me.ButtonUpdateRecord)
        Me.TabPageConStr.Controls.Add(Me.ButtonTest)
        Me.TabPageConStr.Controls.Add(Me.ButtonSaveStr)
        Me.TabPageConStr.Controls.Add(Me.LabelLoadDBname)
        Me.TabPageConStr.Controls.Add(Me.ComboBoxDBname)
        Me.TabPageConStr.Controls.Add(Me.ComboBoxServerName)
        Me.TabPageConStr.Controls.Add(Me.ComboBoxDefaultConnecting)
        Me.TabPageConStr.Controls.Add(Me.Label5)
        Me.TabPageConStr.Controls.Add(Me.Label2)
        Me.TabPageConStr.Controls.Add(Me.Label1)
        Me.TabPageConStr.Controls.Add(Me.ButtonLoadDNname)
        Me.TabPageConStr.Controls.Add(Me.LinkLabel1)
        Me.TabPageConStr.Location = New System.Drawing.Point(0, 0)
        Me.TabPageConStr.Name = "TabPageConStr"
        Me.TabPageConStr.Size = New System.Drawing.Size(240, 222)
        Me.TabPageConStr.Text = "数据连接"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.LinkLabel2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.LinkLabel2.Location = New System.Drawing.Point(61, 98)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 17)
        Me.LinkLabel2.TabIndex = 90
        Me.LinkLabel2.Text = ",1200"
        '
        'ButtonUpdateRecord
        '
        Me.ButtonUpdateRecord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUpdateRecord.Enabled = False
        Me.ButtonUpdateRecord.Location = New System.Drawing.Point(12, 152)
        Me.ButtonUpdateRecord.Name = "ButtonUpdateRecord"
        Me.ButtonUpdateRecord.Size = New System.Drawing.Size(211, 23)
        Me.ButtonUpdateRecord.TabIndex = 83
        Me.ButtonUpdateRecord.Text = "下载商品资料"
        '
        'ButtonTest
        '
        Me.ButtonTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTest.Location = New System.Drawing.Point(124, 187)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(99, 30)
        Me.ButtonTest.TabIndex = 78
        Me.ButtonTest.Text = "测   试"
        '
        'ButtonSaveStr
        '
        Me.ButtonSaveStr.Enabled = False
        Me.ButtonSaveStr.Location = New System.Drawing.Point(12, 187)
        Me.ButtonSaveStr.Name = "ButtonSaveStr"
        Me.ButtonSaveStr.Size = New System.Drawing.Size(99, 30)
        Me.ButtonSaveStr.TabIndex = 67
        Me.ButtonSaveStr.Text = "保  存"
        '
        'LabelLoadDBname
        '
        Me.LabelLoadDBname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLoadDBname.BackColor = System.Drawing.Color.Transparent
        Me.LabelLoadDBname.Location = New System.Drawing.Point(16, 121)
        Me.LabelLoadDBname.Name = "LabelLoadDBname"
        Me.LabelLoadDBname.Size = New System.Drawing.Size(119, 18)
        Me.LabelLoadDBname.Text = "获取数据库名称中..."
        Me.LabelLoadDBname.Visible = False
        '
        'ComboBoxDBname
        '
        Me.ComboBoxDBname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxDBname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBoxDBname.Items.Add("刷新")
        Me.ComboBoxDBname.Items.Add("ds_shop")
        Me.ComboBoxDBname.Location = New System.Drawing.Point(12, 119)
        Me.ComboBoxDBname.Name = "ComboBoxDBname"
        Me.ComboBoxDBname.Size = New System.Drawing.Size(163, 22)
        Me.ComboBoxDBname.TabIndex = 61
        '
        'ComboBoxServerName
        '
        Me.ComboBoxServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxServerName.Location = New System.Drawing.Point(12, 74)
        Me.ComboBoxServerName.Name = "ComboBoxServerName"
        Me.ComboBoxServerName.Size = New System.Drawing.Size(211, 21)
        Me.ComboBoxServerName.TabIndex = 26
        Me.ComboBoxServerName.Text = "192.168.1.250"
        '
        'ComboBoxDefaultConnecting
        '
        Me.ComboBoxDefaultConnecting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxDefaultConnecting.DisplayMember = "127.0.0.1"
        Me.ComboBoxDefaultConnecting.Items.Add("连接1")
        Me.ComboBoxDefaultConnecting.Items.Add("连接2")
        Me.ComboBoxDefaultConnecting.Items.Add("连接3")
        Me.ComboBoxDefaultConnecting.Items.Add("连接4")
        Me.ComboBoxDefaultConnecting.Items.Add("英特网　x.x.x.x\sqlexpress 端口 1433 数据库 DS_SHOP")
        Me.ComboBoxDefaultConnecting.Items.Add("192.168.1.250")
        Me.ComboBoxDefaultConnecting.Items.Add("shop-server.example")
        Me.ComboBoxDefaultConnecting.Items.Add("shop-server.example,1200")
        Me.ComboBoxDefaultConnecting.Items.Add("203.0.113.44,1200")
        Me.ComboBoxDefaultConnecting.Location = New System.Drawing.Point(12, 27)
        Me.ComboBoxDefaultConnecting.Name = "ComboBoxDefaultConnecting"
        Me.ComboBoxDefaultConnecting.Size = New System.Drawing.Size(211, 22)
        Me.ComboBoxDefaultConnecting.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 19)
        Me.Label5.Text = "缺省配置2014"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(4, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.Text = "数据库"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(4, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.Text = "服务器"
        '
        'ButtonLoadDNname
        '
        Me.ButtonLoadDNname.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLoadDNname.Location = New System.Drawing.Point(181, 118)
        Me.ButtonLoadDNname.Name = "ButtonLoadDNname"
        Me.ButtonLoadDNname.Size = New System.Drawing.Size(42, 24)
        Me.ButtonLoadDNname.TabIndex = 76
        Me.ButtonLoadDNname.Text = "Load"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.LinkLabel1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.LinkLabel1.Location = New System.Drawing.Point(64, 53)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(167, 17)
        Me.LinkLabel1.TabIndex = 89
        Me.LinkLabel1.Text = "ddns:主机ip,1433,ds_shop"
        '
        'tabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageConStr)
        Me.TabControl1.Controls.Add(Me.TabPageData)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 247)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageData
        '
        Me.TabPageData.Controls.Add(Me.ButtonFind)
        Me.TabPageData.Controls.Add(Me.TextBoxFind)
        Me.TabPageData.Controls.Add(Me.PictureBoxRemote)
        Me.TabPageData.Controls.Add(Me.ComboBoxTbName)
        Me.TabPageData.Controls.Add(Me.DataGridViewSQLResult)
        Me.TabPageData.Location = New System.Drawing.Point(0, 0)
        Me.TabPageData.Name = "TabPageData"
        Me.TabPageData.Size = New System.Drawing.Size(232, 220)
        Me.TabPageData.Text = "数据"
        '
        'ButtonFind
        '
        Me.ButtonFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFind.Location = New System.Drawing.Point(178, 3)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(54, 23)
        Me.ButtonFind.TabIndex = 1
        Me.ButtonFind.Text = "查询"
        '
        'TextBoxFind
        '
        Me.TextBoxFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFind.Location = New System.Drawing.Point(56, 4)
        Me.TextBoxFind.Name = "TextBoxFind"
        Me.TextBoxFind.Size = New System.Drawing.Size(119, 21)
        Me.TextBoxFind.TabIndex = 0
        '
        'PictureBoxRemote
        '
        Me.PictureBoxRemote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxRemote.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PictureBoxRemote.Location = New System.Drawing.Point(51, 69)
        Me.PictureBoxRemote.Name = "PictureBoxRemote"
        Me.PictureBoxRemote.Size = New System.Drawing.Size(146, 116)
        Me.PictureBoxRemote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxRemote.Visible = False
        '
        'ComboBoxTbName
        '
        Me.ComboBoxTbName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTbName.Location = New System.Drawing.Point(7, 3)
        Me.ComboBoxTbName.Name = "ComboBoxTbName"
        Me.ComboBoxTbName.Size = New System.Drawing.Size(46, 22)
        Me.ComboBoxTbName.TabIndex = 2
        '
        'DataGridViewSQLResult
        '
        Me.DataGridViewSQLResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewSQLResult.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewSQLResult.Location = New System.Drawing.Point(0, 29)
        Me.DataGridViewSQLResult.Name = "DataGridViewSQLResult"
        Me.DataGridViewSQLResult.ReadOnly = True
        Me.DataGridViewSQLResult.Size = New System.Drawing.Size(232, 188)
        Me.DataGridViewSQLResult.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Set_ButtonSave)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 220)
        Me.TabPage1.Text = "设置"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.SetPanel32)
        Me.Panel2.Controls.Add(Me.Set_Panel8)
        Me.Panel2.Controls.Add(Me.Set_Panel7)
        Me.Panel2.Controls.Add(Me.Set_Panel6)
        Me.Panel2.Controls.Add(Me.Set_Panel4)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Set_Panel5)
        Me.Panel2.Controls.Add(Me.Set_Panel001)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 182)
        '
        'SetPanel32
        '
        Me.SetPanel32.BackColor = System.Drawing.SystemColors.Info
        Me.SetPanel32.Controls.Add(Me.CheckBoxrRemoteStockFiter)
        Me.SetPanel32.Controls.Add(Me.CheckBox1)
        Me.SetPanel32.Controls.Add(Me.ComboBoxFontSize)
        Me.SetPanel32.Controls.Add(Me.Label3)
        Me.SetPanel32.Location = New System.Drawing.Point(6, 83)
        Me.SetPanel32.Name = "SetPanel32"
        Me.SetPanel32.Size = New System.Drawing.Size(215, 72)
        '
        'CheckBoxrRemoteStockFiter
        '
        Me.CheckBoxrRemoteStockFiter.Location = New System.Drawing.Point(7, 39)
        Me.CheckBoxrRemoteStockFiter.Name = "CheckBoxrRemoteStockFiter"
        Me.CheckBoxrRemoteStockFiter.Size = New System.Drawing.Size(100, 20)
        Me.CheckBoxrRemoteStockFiter.TabIndex = 8
        Me.CheckBoxrRemoteStockFiter.Text = "库存过滤"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(7, 13)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "预载商品表"
        '
        'ComboBoxFontSize
        '
        Me.ComboBoxFontSize.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxFontSize.Items.Add("6")
        Me.ComboBoxFontSize.Items.Add("7")
        Me.ComboBoxFontSize.Items.Add("8")
        Me.ComboBoxFontSize.Items.Add("9")
        Me.ComboBoxFontSize.Items.Add("10")
        Me.ComboBoxFontSize.Items.Add("11")
        Me.ComboBoxFontSize.Items.Add("12")
        Me.ComboBoxFontSize.Items.Add("13")
        Me.ComboBoxFontSize.Items.Add("14")
        Me.ComboBoxFontSize.Items.Add("15")
        Me.ComboBoxFontSize.Items.Add("16")
        Me.ComboBoxFontSize.Items.Add("17")
        Me.ComboBoxFontSize.Items.Add("18")
        Me.ComboBoxFontSize.Items.Add("19")
        Me.ComboBoxFontSize.Items.Add("20")
        Me.ComboBoxFontSize.Location = New System.Drawing.Point(154, 8)
        Me.ComboBoxFontSize.Name = "ComboBoxFontSize"
        Me.ComboBoxFontSize.Size = New System.Drawing.Size(55, 27)
        Me.ComboBoxFontSize.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(109, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 20)
        Me.Label3.Text = "字号"
        '
        'Set_Panel8
        '
        Me.Set_Panel8.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel8.Controls.Add(Me.Label4)
        Me.Set_Panel8.Controls.Add(Me.Button1)
        Me.Set_Panel8.Controls.Add(Me.Set_ButtonDownload)
        Me.Set_Panel8.Controls.Add(Me.Set_TextBoxAppPath)
        Me.Set_Panel8.Controls.Add(Me.Set_Label001)
        Me.Set_Panel8.Location = New System.Drawing.Point(6, 535)
        Me.Set_Panel8.Name = "Set_Panel8"
        Me.Set_Panel8.Size = New System.Drawing.Size(215, 121)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(204, 40)
        Me.Label4.Text = "-"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(137, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "设置"
        '
        'Set_ButtonDownload
        '
        Me.Set_ButtonDownload.Location = New System.Drawing.Point(3, 55)
        Me.Set_ButtonDownload.Name = "Set_ButtonDownload"
        Me.Set_ButtonDownload.Size = New System.Drawing.Size(209, 20)
        Me.Set_ButtonDownload.TabIndex = 3
        Me.Set_ButtonDownload.Text = "下载FTP网络数据文件"
        '
        'Set_TextBoxAppPath
        '
        Me.Set_TextBoxAppPath.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Set_TextBoxAppPath.Location = New System.Drawing.Point(3, 31)
        Me.Set_TextBoxAppPath.Name = "Set_TextBoxAppPath"
        Me.Set_TextBoxAppPath.Size = New System.Drawing.Size(209, 18)
        Me.Set_TextBoxAppPath.TabIndex = 1
        '
        'Set_Label001
        '
        Me.Set_Label001.Location = New System.Drawing.Point(7, 6)
        Me.Set_Label001.Name = "Set_Label001"
        Me.Set_Label001.Size = New System.Drawing.Size(104, 20)
        Me.Set_Label001.Text = "本地数据路径"
        '
        'Set_Panel7
        '
        Me.Set_Panel7.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel7.Controls.Add(Me.Set_ConStr_TextBox4)
        Me.Set_Panel7.Controls.Add(Me.Set_ButtonConStr4)
        Me.Set_Panel7.Controls.Add(Me.Set_TextBoxConStr4)
        Me.Set_Panel7.Controls.Add(Me.Set_ConStr_ButtonOK4)
        Me.Set_Panel7.Location = New System.Drawing.Point(6, 442)
        Me.Set_Panel7.Name = "Set_Panel7"
        Me.Set_Panel7.Size = New System.Drawing.Size(215, 85)
        '
        'Set_ConStr_TextBox4
        '
        Me.Set_ConStr_TextBox4.BackColor = System.Drawing.SystemColors.Info
        Me.Set_ConStr_TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Set_ConStr_TextBox4.Location = New System.Drawing.Point(7, 6)
        Me.Set_ConStr_TextBox4.Name = "Set_ConStr_TextBox4"
        Me.Set_ConStr_TextBox4.Size = New System.Drawing.Size(100, 21)
        Me.Set_ConStr_TextBox4.TabIndex = 7
        Me.Set_ConStr_TextBox4.Text = "连接主机4"
        '
        'Set_ButtonConStr4
        '
        Me.Set_ButtonConStr4.Location = New System.Drawing.Point(3, 58)
        Me.Set_ButtonConStr4.Name = "Set_ButtonConStr4"
        Me.Set_ButtonConStr4.Size = New System.Drawing.Size(209, 20)
        Me.Set_ButtonConStr4.TabIndex = 4
        Me.Set_ButtonConStr4.Text = "下载商品资料"
        '
        'Set_TextBoxConStr4
        '
        Me.Set_TextBoxConStr4.Location = New System.Drawing.Point(3, 31)
        Me.Set_TextBoxConStr4.Name = "Set_TextBoxConStr4"
        Me.Set_TextBoxConStr4.Size = New System.Drawing.Size(209, 21)
        Me.Set_TextBoxConStr4.TabIndex = 1
        '
        'Set_ConStr_ButtonOK4
        '
        Me.Set_ConStr_ButtonOK4.Location = New System.Drawing.Point(137, 6)
        Me.Set_ConStr_ButtonOK4.Name = "Set_ConStr_ButtonOK4"
        Me.Set_ConStr_ButtonOK4.Size = New System.Drawing.Size(72, 20)
        Me.Set_ConStr_ButtonOK4.TabIndex = 2
        Me.Set_ConStr_ButtonOK4.Text = "设置"
        '
        'Set_Panel6
        '
        Me.Set_Panel6.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel6.Controls.Add(Me.Set_ConStr_TextBox3)
        Me.Set_Panel6.Controls.Add(Me.Set_ButtonConStr3)
        Me.Set_Panel6.Controls.Add(Me.Set_TextBoxConStr3)
        Me.Set_Panel6.Controls.Add(Me.Set_ConStr_ButtonOK3)
        Me.Set_Panel6.Location = New System.Drawing.Point(6, 349)
        Me.Set_Panel6.Name = "Set_Panel6"
        Me.Set_Panel6.Size = New System.Drawing.Size(215, 85)
        '
        'Set_ConStr_TextBox3
        '
        Me.Set_ConStr_TextBox3.BackColor = System.Drawing.SystemColors.Info
        Me.Set_ConStr_TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Set_ConStr_TextBox3.Location = New System.Drawing.Point(7, 5)
        Me.Set_ConStr_TextBox3.Name = "Set_ConStr_TextBox3"
        Me.Set_ConStr_TextBox3.Size = New System.Drawing.Size(100, 21)
        Me.Set_ConStr_TextBox3.TabIndex = 7
        Me.Set_ConStr_TextBox3.Text = "连接主机3"
        '
        'Set_ButtonConStr3
        '
        Me.Set_ButtonConStr3.Location = New System.Drawing.Point(3, 58)
        Me.Set_ButtonConStr3.Name = "Set_ButtonConStr3"
        Me.Set_ButtonConStr3.Size = New System.Drawing.Size(209, 20)
        Me.Set_ButtonConStr3.TabIndex = 4
        Me.Set_ButtonConStr3.Text = "下载商品资料"
        '
        'Set_TextBoxConStr3
        '
        Me.Set_TextBoxConStr3.Location = New System.Drawing.Point(3, 31)
        Me.Set_TextBoxConStr3.Name = "Set_TextBoxConStr3"
        Me.Set_TextBoxConStr3.Size = New System.Drawing.Size(209, 21)
        Me.Set_TextBoxConStr3.TabIndex = 1
        '
        'Set_ConStr_ButtonOK3
        '
        Me.Set_ConStr_ButtonOK3.Location = New System.Drawing.Point(137, 6)
        Me.Set_ConStr_ButtonOK3.Name = "Set_ConStr_ButtonOK3"
        Me.Set_ConStr_ButtonOK3.Size = New System.Drawing.Size(72, 20)
        Me.Set_ConStr_ButtonOK3.TabIndex = 2
        Me.Set_ConStr_ButtonOK3.Text = "设置"
        '
        'Set_Panel4
        '
        Me.Set_Panel4.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel4.Controls.Add(Me.Set_ConStr_TextBox2)
        Me.Set_Panel4.Controls.Add(Me.Set_ButtonConStr2)
        Me.Set_Panel4.Controls.Add(Me.Set_TextBoxConStr2)
        Me.Set_Panel4.Controls.Add(Me.Set_ConStr_ButtonOK2)
        Me.Set_Panel4.Location = New System.Drawing.Point(6, 256)
        Me.Set_Panel4.Name = "Set_Panel4"
        Me.Set_Panel4.Size = New System.Drawing.Size(215, 85)
        '
        'Set_ConStr_TextBox2
        '
        Me.Set_ConStr_TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.Set_ConStr_TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Set_ConStr_TextBox2.Location = New System.Drawing.Point(7, 5)
        Me.Set_ConStr_TextBox2.Name = "Set_ConStr_TextBox2"
        Me.Set_ConStr_TextBox2.Size = New System.Drawing.Size(100, 21)
        Me.Set_ConStr_TextBox2.TabIndex = 7
        Me.Set_ConStr_TextBox2.Text = "连接主机2"
        '
        'Set_ButtonConStr2
        '
        Me.Set_ButtonConStr2.Location = New System.Drawing.Point(3, 58)
        Me.Set_ButtonConStr2.Name = "Set_ButtonConStr2"
        Me.Set_ButtonConStr2.Size = New System.Drawing.Size(209, 20)
        Me.Set_ButtonConStr2.TabIndex = 4
        Me.Set_ButtonConStr2.Text = "下载商品资料"
        '
        'Set_TextBoxConStr2
        '
        Me.Set_TextBoxConStr2.Location = New System.Drawing.Point(3, 31)
        Me.Set_TextBoxConStr2.Name = "Set_TextBoxConStr2"
        Me.Set_TextBoxConStr2.Size = New System.Drawing.Size(209, 21)
        Me.Set_TextBoxConStr2.TabIndex = 1
        '
        'Set_ConStr_ButtonOK2
        '
        Me.Set_ConStr_ButtonOK2.Location = New System.Drawing.Point(137, 6)
        Me.Set_ConStr_ButtonOK2.Name = "Set_ConStr_ButtonOK2"
        Me.Set_ConStr_ButtonOK2.Size = New System.Drawing.Size(72, 20)
        Me.Set_ConStr_ButtonOK2.TabIndex = 2
        Me.Set_ConStr_ButtonOK2.Text = "设置"
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(221, 20)
        Me.Label8.Text = "设置"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Set_Panel5
        '
        Me.Set_Panel5.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel5.Controls.Add(Me.Set_ConStr_TextBox1)
        Me.Set_Panel5.Controls.Add(Me.Set_ButtonConStr1)
        Me.Set_Panel5.Controls.Add(Me.Set_TextBoxConStr1)
        Me.Set_Panel5.Controls.Add(Me.Set_ConStr_ButtonOK1)
        Me.Set_Panel5.Location = New System.Drawing.Point(6, 163)
        Me.Set_Panel5.Name = "Set_Panel5"
        Me.Set_Panel5.Size = New System.Drawing.Size(215, 85)
        '
        'Set_ConStr_TextBox1
        '
        Me.Set_ConStr_TextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.Set_ConStr_TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Set_ConStr_TextBox1.Location = New System.Drawing.Point(7, 5)
        Me.Set_ConStr_TextBox1.Name = "Set_ConStr_TextBox1"
        Me.Set_ConStr_TextBox1.Size = New System.Drawing.Size(100, 21)
        Me.Set_ConStr_TextBox1.TabIndex = 6
        Me.Set_ConStr_TextBox1.Text = "连接主机1"
        '
        'Set_ButtonConStr1
        '
        Me.Set_ButtonConStr1.Location = New System.Drawing.Point(3, 58)
        Me.Set_ButtonConStr1.Name = "Set_ButtonConStr1"
        Me.Set_ButtonConStr1.Size = New System.Drawing.Size(209, 20)
        Me.Set_ButtonConStr1.TabIndex = 4
        Me.Set_ButtonConStr1.Text = "下载商品资料"
        '
        'Set_TextBoxConStr1
        '
        Me.Set_TextBoxConStr1.Location = New System.Drawing.Point(3, 31)
        Me.Set_TextBoxConStr1.Name = "Set_TextBoxConStr1"
        Me.Set_TextBoxConStr1.Size = New System.Drawing.Size(209, 21)
        Me.Set_TextBoxConStr1.TabIndex = 1
        '
        'Set_ConStr_ButtonOK1
        '
        Me.Set_ConStr_ButtonOK1.Location = New System.Drawing.Point(137, 6)
        Me.Set_ConStr_ButtonOK1.Name = "Set_ConStr_ButtonOK1"
        Me.Set_ConStr_ButtonOK1.Size = New System.Drawing.Size(72, 20)
        Me.Set_ConStr_ButtonOK1.TabIndex = 2
        Me.Set_ConStr_ButtonOK1.Text = "设置"
        '
        'Set_Panel001
        '
        Me.Set_Panel001.BackColor = System.Drawing.SystemColors.Info
        Me.Set_Panel001.Controls.Add(Me.Set_DefaultOrderTypeComboBox1)
        Me.Set_Panel001.Controls.Add(Me.Set_Label10)
        Me.Set_Panel001.Location = New System.Drawing.Point(6, 29)
        Me.Set_Panel001.Name = "Set_Panel001"
        Me.Set_Panel001.Size = New System.Drawing.Size(215, 46)
        '
        'Set_DefaultOrderTypeComboBox1
        '
        Me.Set_DefaultOrderTypeComboBox1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Set_DefaultOrderTypeComboBox1.Items.Add("销售单")
        Me.Set_DefaultOrderTypeComboBox1.Items.Add("进货单")
        Me.Set_DefaultOrderTypeComboBox1.Items.Add("盘点单")
        Me.Set_DefaultOrderTypeComboBox1.Location = New System.Drawing.Point(109, 10)
        Me.Set_DefaultOrderTypeComboBox1.Name = "Set_DefaultOrderTypeComboBox1"
        Me.Set_DefaultOrderTypeComboBox1.Size = New System.Drawing.Size(100, 27)
        Me.Set_DefaultOrderTypeComboBox1.TabIndex = 4
        '
        'Set_Label10
        '
        Me.Set_Label10.Location = New System.Drawing.Point(7, 15)
        Me.Set_Label10.Name = "Set_Label10"
        Me.Set_Label10.Size = New System.Drawing.Size(96, 20)
        Me.Set_Label10.Text = "默认单据类型"
        '
        'Set_ButtonSave
        '
        Me.Set_ButtonSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Set_ButtonSave.Location = New System.Drawing.Point(67, 188)
        Me.Set_ButtonSave.Name = "Set_ButtonSave"
        Me.Set_ButtonSave.Size = New System.Drawing.Size(95, 29)
        Me.Set_ButtonSave.TabIndex = 4
        Me.Set_ButtonSave.Text = "保存"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 220)
        Me.TabPage2.Text = "上传"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.TextBoxAddModi)
        Me.Panel1.Controls.Add(Me.ButtonSentDates)
        Me.Panel1.Location = New System.Drawing.Point(13, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(215, 116)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 42)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(196, 20)
        Me.ProgressBar1.Visible = False
        '
        'TextBoxAddModi
        '
        Me.TextBoxAddModi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAddModi.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxAddModi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxAddModi.Location = New System.Drawing.Point(7, 6)
        Me.TextBoxAddModi.Name = "TextBoxAddModi"
        Me.TextBoxAddModi.Size = New System.Drawing.Size(202, 21)
        Me.TextBoxAddModi.TabIndex = 7
        Me.TextBoxAddModi.Text = "新建/修改资料"
        '
        'ButtonSentDates
        '
        Me.ButtonSentDates.Location = New System.Drawing.Point(34, 75)
        Me.ButtonSentDates.Name = "ButtonSentDates"
        Me.ButtonSentDates.Size = New System.Drawing.Size(146, 28)
        Me.ButtonSentDates.TabIndex = 4
        Me.ButtonSentDates.Text = "上传商品资料"
        '
        'ProgressBarLoadProducts
        '
        Me.ProgressBarLoadProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarLoadProducts.Location = New System.Drawing.Point(156, 251)
        Me.ProgressBarLoadProducts.Name = "ProgressBarLoadProducts"
        Me.ProgressBarLoadProducts.Size = New System.Drawing.Size(81, 13)
        Me.ProgressBarLoadProducts.Visible = False
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 5000
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 246)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(240, 22)
        Me.StatusBar1.Text = "状态"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FormSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ProgressBarLoadProducts)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "FormSync"
        Me.Text = "iCart 远程"
        Me.TabPageConStr.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageData.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SetPanel32.ResumeLayout(False)
        Me.Set_Panel8.ResumeLayout(False)
        Me.Set_Panel7.ResumeLayout(False)
        Me.Set_Panel6.ResumeLayout(False)
        Me.Set_Panel4.ResumeLayout(False)
        Me.Set_Panel5.ResumeLayout(False)
        Me.Set_Panel001.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
