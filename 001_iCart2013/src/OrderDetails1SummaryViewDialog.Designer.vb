<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderDetails1SummaryViewDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim 编号Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 数量Label As System.Windows.Forms.Label
        Dim 价格Label As System.Windows.Forms.Label
        Me.OrderDetails1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.EditMenuItemMenuItem = New System.Windows.Forms.MenuItem
        Me.编号Label1 = New System.Windows.Forms.Label
        Me.商品Label1 = New System.Windows.Forms.Label
        Me.数量Label1 = New System.Windows.Forms.Label
        Me.价格Label1 = New System.Windows.Forms.Label
        Me.topBorderPanel = New System.Windows.Forms.Panel
        Me.leftBorderPanel = New System.Windows.Forms.Panel
        Me.rightBorderPanel = New System.Windows.Forms.Panel
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        编号Label = New System.Windows.Forms.Label
        商品Label = New System.Windows.Forms.Label
        数量Label = New System.Windows.Forms.Label
        价格Label = New System.Windows.Forms.Label
        CType(Me.OrderDetails1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '编号Label
        '
        编号Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "编号", True))
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(4, 2)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(232, 21)
        编号Label.Text = "编号:"
        '
        'OrderDetails1BindingSource
        '
        Me.OrderDetails1BindingSource.DataMember = "OrderDetails1"
        Me.OrderDetails1BindingSource.DataSource = GetType(iCart2013.ds_shopDataSet)
        '
        '商品Label
        '
        商品Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "商品", True))
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(4, 43)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(232, 21)
        商品Label.Text = "商品:"
        '
        '数量Label
        '
        数量Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "数量", True))
        数量Label.Dock = System.Windows.Forms.DockStyle.Top
        数量Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        数量Label.Location = New System.Drawing.Point(4, 84)
        数量Label.Name = "数量Label"
        数量Label.Size = New System.Drawing.Size(232, 21)
        数量Label.Text = "数量:"
        '
        '价格Label
        '
        价格Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "价格", True))
        价格Label.Dock = System.Windows.Forms.DockStyle.Top
        价格Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        价格Label.Location = New System.Drawing.Point(4, 125)
        价格Label.Name = "价格Label"
        价格Label.Size = New System.Drawing.Size(232, 21)
        价格Label.Text = "价格:"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.EditMenuItemMenuItem)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'EditMenuItemMenuItem
        '
        Me.EditMenuItemMenuItem.Text = "编辑"
        '
        '编号Label1
        '
        Me.编号Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "编号", True))
        Me.编号Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "编号", True))
        Me.编号Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号Label1.Location = New System.Drawing.Point(4, 23)
        Me.编号Label1.Name = "编号Label1"
        Me.编号Label1.Size = New System.Drawing.Size(232, 20)
        '
        '商品Label1
        '
        Me.商品Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "商品", True))
        Me.商品Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "商品", True))
        Me.商品Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品Label1.Location = New System.Drawing.Point(4, 64)
        Me.商品Label1.Name = "商品Label1"
        Me.商品Label1.Size = New System.Drawing.Size(232, 20)
        '
        '数量Label1
        '
        Me.数量Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "数量", True))
        Me.数量Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "数量", True))
        Me.数量Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.数量Label1.Location = New System.Drawing.Point(4, 105)
        Me.数量Label1.Name = "数量Label1"
        Me.数量Label1.Size = New System.Drawing.Size(232, 20)
        '
        '价格Label1
        '
        Me.价格Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "价格", True))
        Me.价格Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.OrderDetails1BindingSource, "价格", True))
        Me.价格Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.价格Label1.Location = New System.Drawing.Point(4, 146)
        Me.价格Label1.Name = "价格Label1"
        Me.价格Label1.Size = New System.Drawing.Size(232, 20)
        '
        'topBorderPanel
        '
        Me.topBorderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topBorderPanel.Location = New System.Drawing.Point(4, 0)
        Me.topBorderPanel.Name = "topBorderPanel"
        Me.topBorderPanel.Size = New System.Drawing.Size(232, 2)
        '
        'leftBorderPanel
        '
        Me.leftBorderPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftBorderPanel.Location = New System.Drawing.Point(0, 0)
        Me.leftBorderPanel.Name = "leftBorderPanel"
        Me.leftBorderPanel.Size = New System.Drawing.Size(4, 268)
        '
        'rightBorderPanel
        '
        Me.rightBorderPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightBorderPanel.Location = New System.Drawing.Point(236, 0)
        Me.rightBorderPanel.Name = "rightBorderPanel"
        Me.rightBorderPanel.Size = New System.Drawing.Size(4, 268)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        'OrderDetails1SummaryViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.价格Label1)
        Me.Controls.Add(价格Label)
        Me.Controls.Add(Me.数量Label1)
        Me.Controls.Add(数量Label)
        Me.Controls.Add(Me.商品Label1)
        Me.Controls.Add(商品Label)
        Me.Controls.Add(Me.编号Label1)
        Me.Controls.Add(编号Label)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Controls.Add(Me.leftBorderPanel)
        Me.Controls.Add(Me.rightBorderPanel)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "OrderDetails1SummaryViewDialog"
        Me.Text = "OrderDetails1SummaryViewDialog"
        CType(Me.OrderDetails1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EditMenuItemMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OrderDetails1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 编号Label1 As System.Windows.Forms.Label
    Friend WithEvents 商品Label1 As System.Windows.Forms.Label
    Friend WithEvents 数量Label1 As System.Windows.Forms.Label
    Friend WithEvents 价格Label1 As System.Windows.Forms.Label
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents leftBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents rightBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
End Class
