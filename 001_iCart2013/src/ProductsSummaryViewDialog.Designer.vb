<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductsSummaryViewDialog
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim 条码Label As System.Windows.Forms.Label
        Dim 编号Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 进价Label As System.Windows.Forms.Label
        Dim 售价Label As System.Windows.Forms.Label
        Dim 库存Label As System.Windows.Forms.Label
        Dim IDLabel As System.Windows.Forms.Label
        Me.ProductsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.EditMenuItemMenuItem = New System.Windows.Forms.MenuItem
        Me.条码Label1 = New System.Windows.Forms.Label
        Me.编号Label1 = New System.Windows.Forms.Label
        Me.商品Label1 = New System.Windows.Forms.Label
        Me.进价Label1 = New System.Windows.Forms.Label
        Me.售价Label1 = New System.Windows.Forms.Label
        Me.库存Label1 = New System.Windows.Forms.Label
        Me.IDLabel1 = New System.Windows.Forms.Label
        Me.topBorderPanel = New System.Windows.Forms.Panel
        Me.leftBorderPanel = New System.Windows.Forms.Panel
        Me.rightBorderPanel = New System.Windows.Forms.Panel
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        条码Label = New System.Windows.Forms.Label
        编号Label = New System.Windows.Forms.Label
        商品Label = New System.Windows.Forms.Label
        进价Label = New System.Windows.Forms.Label
        售价Label = New System.Windows.Forms.Label
        库存Label = New System.Windows.Forms.Label
        IDLabel = New System.Windows.Forms.Label
        CType(Me.ProductsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '条码Label
        '
        条码Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "条码", True))
        条码Label.Dock = System.Windows.Forms.DockStyle.Top
        条码Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        条码Label.Location = New System.Drawing.Point(4, 2)
        条码Label.Name = "条码Label"
        条码Label.Size = New System.Drawing.Size(219, 21)
        条码Label.Text = "条码:"
        '
        'ProductsBindingSource
        '
        Me.ProductsBindingSource.DataMember = "Products"
        Me.ProductsBindingSource.DataSource = GetType(iCart2013.ds_shopDataSet)
        '
        '编号Label
        '
        编号Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "编号", True))
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(4, 43)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(219, 21)
        编号Label.Text = "编号:"
        '
        '商品Label
        '
        商品Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "商品", True))
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(4, 84)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(219, 21)
        商品Label.Text = "商品:"
        '
        '进价Label
        '
        进价Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "进价", True))
        进价Label.Dock = System.Windows.Forms.DockStyle.Top
        进价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        进价Label.Location = New System.Drawing.Point(4, 125)
        进价Label.Name = "进价Label"
        进价Label.Size = New System.Drawing.Size(219, 21)
        进价Label.Text = "进价:"
        '
        '售价Label
        '
        售价Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "售价", True))
        售价Label.Dock = System.Windows.Forms.DockStyle.Top
        售价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        售价Label.Location = New System.Drawing.Point(4, 166)
        售价Label.Name = "售价Label"
        售价Label.Size = New System.Drawing.Size(219, 21)
        售价Label.Text = "售价:"
        '
        '库存Label
        '
        库存Label.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "库存", True))
        库存Label.Dock = System.Windows.Forms.DockStyle.Top
        库存Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        库存Label.Location = New System.Drawing.Point(4, 207)
        库存Label.Name = "库存Label"
        库存Label.Size = New System.Drawing.Size(219, 21)
        库存Label.Text = "库存:"
        '
        'IDLabel
        '
        IDLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "ID", True))
        IDLabel.Dock = System.Windows.Forms.DockStyle.Top
        IDLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        IDLabel.Location = New System.Drawing.Point(4, 248)
        IDLabel.Name = "IDLabel"
        IDLabel.Size = New System.Drawing.Size(219, 21)
        IDLabel.Text = "ID:"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.EditMenuItemMenuItem)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'EditMenuItemMenuItem
        '
        Me.EditMenuItemMenuItem.Text = "Edit"
        '
        '条码Label1
        '
        Me.条码Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "条码", True))
        Me.条码Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "条码", True))
        Me.条码Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.条码Label1.Location = New System.Drawing.Point(4, 23)
        Me.条码Label1.Name = "条码Label1"
        Me.条码Label1.Size = New System.Drawing.Size(219, 20)
        '
        '编号Label1
        '
        Me.编号Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "编号", True))
        Me.编号Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "编号", True))
        Me.编号Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号Label1.Location = New System.Drawing.Point(4, 64)
        Me.编号Label1.Name = "编号Label1"
        Me.编号Label1.Size = New System.Drawing.Size(219, 20)
        '
        '商品Label1
        '
        Me.商品Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "商品", True))
        Me.商品Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "商品", True))
        Me.商品Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品Label1.Location = New System.Drawing.Point(4, 105)
        Me.商品Label1.Name = "商品Label1"
        Me.商品Label1.Size = New System.Drawing.Size(219, 20)
        '
        '进价Label1
        '
        Me.进价Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "进价", True))
        Me.进价Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "进价", True))
        Me.进价Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.进价Label1.Location = New System.Drawing.Point(4, 146)
        Me.进价Label1.Name = "进价Label1"
        Me.进价Label1.Size = New System.Drawing.Size(219, 20)
        '
        '售价Label1
        '
        Me.售价Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "售价", True))
        Me.售价Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "售价", True))
        Me.售价Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.售价Label1.Location = New System.Drawing.Point(4, 187)
        Me.售价Label1.Name = "售价Label1"
        Me.售价Label1.Size = New System.Drawing.Size(219, 20)
        '
        '库存Label1
        '
        Me.库存Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "库存", True))
        Me.库存Label1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "库存", True))
        Me.库存Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.库存Label1.Location = New System.Drawing.Point(4, 228)
        Me.库存Label1.Name = "库存Label1"
        Me.库存Label1.Size = New System.Drawing.Size(219, 20)
        '
        'IDLabel1
        '
        Me.IDLabel1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "ID", True))
        Me.IDLabel1.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.ProductsBindingSource, "ID", True))
        Me.IDLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.IDLabel1.Location = New System.Drawing.Point(4, 269)
        Me.IDLabel1.Name = "IDLabel1"
        Me.IDLabel1.Size = New System.Drawing.Size(219, 20)
        '
        'topBorderPanel
        '
        Me.topBorderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topBorderPanel.Location = New System.Drawing.Point(4, 0)
        Me.topBorderPanel.Name = "topBorderPanel"
        Me.topBorderPanel.Size = New System.Drawing.Size(219, 2)
        '
        'leftBorderPanel
        '
        Me.leftBorderPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftBorderPanel.Location = New System.Drawing.Point(0, 0)
        Me.leftBorderPanel.Name = "leftBorderPanel"
        Me.leftBorderPanel.Size = New System.Drawing.Size(4, 289)
        '
        'rightBorderPanel
        '
        Me.rightBorderPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightBorderPanel.Location = New System.Drawing.Point(223, 0)
        Me.rightBorderPanel.Name = "rightBorderPanel"
        Me.rightBorderPanel.Size = New System.Drawing.Size(4, 289)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        'ProductsSummaryViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.IDLabel1)
        Me.Controls.Add(IDLabel)
        Me.Controls.Add(Me.库存Label1)
        Me.Controls.Add(库存Label)
        Me.Controls.Add(Me.售价Label1)
        Me.Controls.Add(售价Label)
        Me.Controls.Add(Me.进价Label1)
        Me.Controls.Add(进价Label)
        Me.Controls.Add(Me.商品Label1)
        Me.Controls.Add(商品Label)
        Me.Controls.Add(Me.编号Label1)
        Me.Controls.Add(编号Label)
        Me.Controls.Add(Me.条码Label1)
        Me.Controls.Add(条码Label)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Controls.Add(Me.leftBorderPanel)
        Me.Controls.Add(Me.rightBorderPanel)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "ProductsSummaryViewDialog"
        Me.Text = "ProductsSummaryViewDialog"
        CType(Me.ProductsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EditMenuItemMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProductsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 条码Label1 As System.Windows.Forms.Label
    Friend WithEvents 编号Label1 As System.Windows.Forms.Label
    Friend WithEvents 商品Label1 As System.Windows.Forms.Label
    Friend WithEvents 进价Label1 As System.Windows.Forms.Label
    Friend WithEvents 售价Label1 As System.Windows.Forms.Label
    Friend WithEvents 库存Label1 As System.Windows.Forms.Label
    Friend WithEvents IDLabel1 As System.Windows.Forms.Label
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents leftBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents rightBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
End Class
