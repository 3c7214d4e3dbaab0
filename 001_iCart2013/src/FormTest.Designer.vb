<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTest
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemSco = New System.Windows.Forms.MenuItem
        Me.MenuItemAdd = New System.Windows.Forms.MenuItem
        Me.MenuItemAdd2 = New System.Windows.Forms.MenuItem
        Me.MenuItemTestFind = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Ds_shopDataSet = New iCart2013.ds_shopDataSet
        Me.DataGridProducts = New System.Windows.Forms.DataGrid
        Me.ButtonFind = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.CheckBoxFindRemote = New System.Windows.Forms.CheckBox
        Me.TextBoxFind = New System.Windows.Forms.TextBox
        Me.CheckBoxFindMoHu = New System.Windows.Forms.CheckBox
        Me.PanelFind = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBoxFindImg = New System.Windows.Forms.CheckBox
        Me.ProgressBarLoadProducts = New System.Windows.Forms.ProgressBar
        Me.TimerRefresh = New System.Windows.Forms.Timer
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        CType(Me.Ds_shopDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFind.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemSco)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemAdd)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemAdd2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemTestFind)
        Me.MenuItem1.Text = "测试"
        '
        'MenuItemSco
        '
        Me.MenuItemSco.Text = "旋转"
        '
        'MenuItemAdd
        '
        Me.MenuItemAdd.Text = "添加1万ResultSet"
        '
        'MenuItemAdd2
        '
        Me.MenuItemAdd2.Text = "添加1万ResultSet/多线程"
        '
        'MenuItemTestFind
        '
        Me.MenuItemTestFind.Text = "返回"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "详细资料"
        '
        'Ds_shopDataSet
        '
        Me.Ds_shopDataSet.DataSetName = "ds_shopDataSet"
        Me.Ds_shopDataSet.Prefix = ""
        Me.Ds_shopDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DataGridProducts
        '
        Me.DataGridProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridProducts.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridProducts.Location = New System.Drawing.Point(3, 78)
        Me.DataGridProducts.Name = "DataGridProducts"
        Me.DataGridProducts.Size = New System.Drawing.Size(234, 162)
        Me.DataGridProducts.TabIndex = 2
        '
        'ButtonFind
        '
        Me.ButtonFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFind.Location = New System.Drawing.Point(159, 24)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(77, 26)
        Me.ButtonFind.TabIndex = 1
        Me.ButtonFind.Text = "查询"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 246)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(240, 22)
        Me.StatusBar1.Text = "系统信息"
        '
        'CheckBoxFindRemote
        '
        Me.CheckBoxFindRemote.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBoxFindRemote.Location = New System.Drawing.Point(55, 54)
        Me.CheckBoxFindRemote.Name = "CheckBoxFindRemote"
        Me.CheckBoxFindRemote.Size = New System.Drawing.Size(49, 20)
        Me.CheckBoxFindRemote.TabIndex = 2
        Me.CheckBoxFindRemote.Text = "远程"
        '
        'TextBoxFind
        '
        Me.TextBoxFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFind.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxFind.Location = New System.Drawing.Point(3, 24)
        Me.TextBoxFind.Name = "TextBoxFind"
        Me.TextBoxFind.Size = New System.Drawing.Size(151, 26)
        Me.TextBoxFind.TabIndex = 0
        '
        'CheckBoxFindMoHu
        '
        Me.CheckBoxFindMoHu.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBoxFindMoHu.Location = New System.Drawing.Point(6, 54)
        Me.CheckBoxFindMoHu.Name = "CheckBoxFindMoHu"
        Me.CheckBoxFindMoHu.Size = New System.Drawing.Size(49, 20)
        Me.CheckBoxFindMoHu.TabIndex = 4
        Me.CheckBoxFindMoHu.Text = "模糊"
        '
        'PanelFind
        '
        Me.PanelFind.Controls.Add(Me.Label1)
        Me.PanelFind.Controls.Add(Me.CheckBox1)
        Me.PanelFind.Controls.Add(Me.CheckBoxFindImg)
        Me.PanelFind.Controls.Add(Me.TextBoxFind)
        Me.PanelFind.Controls.Add(Me.CheckBoxFindRemote)
        Me.PanelFind.Controls.Add(Me.CheckBoxFindMoHu)
        Me.PanelFind.Controls.Add(Me.ButtonFind)
        Me.PanelFind.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelFind.Location = New System.Drawing.Point(0, 0)
        Me.PanelFind.Name = "PanelFind"
        Me.PanelFind.Size = New System.Drawing.Size(240, 73)
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.Text = "查找"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox1.Location = New System.Drawing.Point(159, 53)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(59, 20)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "仅条码"
        '
        'CheckBoxFindImg
        '
        Me.CheckBoxFindImg.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBoxFindImg.Location = New System.Drawing.Point(104, 54)
        Me.CheckBoxFindImg.Name = "CheckBoxFindImg"
        Me.CheckBoxFindImg.Size = New System.Drawing.Size(49, 20)
        Me.CheckBoxFindImg.TabIndex = 5
        Me.CheckBoxFindImg.Text = "图片"
        '
        'ProgressBarLoadProducts
        '
        Me.ProgressBarLoadProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarLoadProducts.Location = New System.Drawing.Point(121, 251)
        Me.ProgressBarLoadProducts.Name = "ProgressBarLoadProducts"
        Me.ProgressBarLoadProducts.Size = New System.Drawing.Size(116, 14)
        Me.ProgressBarLoadProducts.Visible = False
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 2000
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "新添商品列表"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "修改商品列表"
        '
        'FormTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ProgressBarLoadProducts)
        Me.Controls.Add(Me.PanelFind)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.DataGridProducts)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "FormTest"
        Me.Text = "查找"
        CType(Me.Ds_shopDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFind.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridProducts As System.Windows.Forms.DataGrid
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents CheckBoxFindRemote As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxFind As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxFindMoHu As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFind As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxFindImg As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Ds_shopDataSet As iCart2013.ds_shopDataSet
    Friend WithEvents ProgressBarLoadProducts As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItemSco As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAdd2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTestFind As System.Windows.Forms.MenuItem
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
End Class
