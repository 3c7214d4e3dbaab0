<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProductsEditViewDialog
#Region "Windows Form Designer Form"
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
        Me.components = New System.ComponentModel.Container
        Dim PIDLabel As System.Windows.Forms.Label
        Dim 条码Label As System.Windows.Forms.Label
        Dim 编号Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 进价Label As System.Windows.Forms.Label
        Dim 售价Label As System.Windows.Forms.Label
        Dim 库存Label As System.Windows.Forms.Label
        Dim IDLabel As System.Windows.Forms.Label
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.ProductsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PIDTextBox = New System.Windows.Forms.TextBox()
        Me.条码TextBox = New System.Windows.Forms.TextBox()
        Me.编号TextBox = New System.Windows.Forms.TextBox()
        Me.商品TextBox = New System.Windows.Forms.TextBox()
        Me.进价TextBox = New System.Windows.Forms.TextBox()
        Me.售价TextBox = New System.Windows.Forms.TextBox()
        Me.库存TextBox = New System.Windows.Forms.TextBox()
        Me.IDTextBox = New System.Windows.Forms.TextBox()
        Me.topBorderPanel = New System.Windows.Forms.Panel()
        Me.leftBorderPanel = New System.Windows.Forms.Panel()
        Me.rightBorderPanel = New System.Windows.Forms.Panel()
        PIDLabel = New System.Windows.Forms.Label()
        条码Label = New System.Windows.Forms.Label()
        编号Label = New System.Windows.Forms.Label()
        商品Label = New System.Windows.Forms.Label()
        进价Label = New System.Windows.Forms.Label()
        售价Label = New System.Windows.Forms.Label()
        库存Label = New System.Windows.Forms.Label()
        IDLabel = New System.Windows.Forms.Label()
        CType(Me.ProductsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PIDLabel
        '
        PIDLabel.Dock = System.Windows.Forms.DockStyle.Top
        PIDLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        PIDLabel.Location = New System.Drawing.Point(4, 2)
        PIDLabel.Name = "PIDLabel"
        PIDLabel.Size = New System.Drawing.Size(219, 21)
        PIDLabel.Text = "PID:"
        '
        '条码Label
        '
        条码Label.Dock = System.Windows.Forms.DockStyle.Top
        条码Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        条码Label.Location = New System.Drawing.Point(4, 44)
        条码Label.Name = "条码Label"
        条码Label.Size = New System.Drawing.Size(219, 21)
        条码Label.Text = "条码:"
        '
        '编号Label
        '
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(4, 86)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(219, 21)
        编号Label.Text = "编号:"
        '
        '商品Label
        '
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(4, 128)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(219, 21)
        商品Label.Text = "商品:"
        '
        '进价Label
        '
        进价Label.Dock = System.Windows.Forms.DockStyle.Top
        进价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        进价Label.Location = New System.Drawing.Point(4, 170)
        进价Label.Name = "进价Label"
        进价Label.Size = New System.Drawing.Size(219, 21)
        进价Label.Text = "进价:"
        '
        '售价Label
        '
        售价Label.Dock = System.Windows.Forms.DockStyle.Top
        售价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        售价Label.Location = New System.Drawing.Point(4, 212)
        售价Label.Name = "售价Label"
        售价Label.Size = New System.Drawing.Size(219, 21)
        售价Label.Text = "售价:"
        '
        '库存Label
        '
        库存Label.Dock = System.Windows.Forms.DockStyle.Top
        库存Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        库存Label.Location = New System.Drawing.Point(4, 254)
        库存Label.Name = "库存Label"
        库存Label.Size = New System.Drawing.Size(219, 21)
        库存Label.Text = "库存:"
        '
        'IDLabel
        '
        IDLabel.Dock = System.Windows.Forms.DockStyle.Top
        IDLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        IDLabel.Location = New System.Drawing.Point(4, 296)
        IDLabel.Name = "IDLabel"
        IDLabel.Size = New System.Drawing.Size(219, 21)
        IDLabel.Text = "ID:"
        '
        'ProductsBindingSource
        '
        Me.ProductsBindingSource.DataMember = "Products"
        Me.ProductsBindingSource.DataSource = GetType(ds_shopDataSet)
        '
        'PIDTextBox
        '
        Me.PIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "PID", True))
        Me.PIDTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.PIDTextBox.Location = New System.Drawing.Point(4, 23)
        Me.PIDTextBox.Name = "PIDTextBox"
        Me.PIDTextBox.Size = New System.Drawing.Size(219, 21)
        Me.PIDTextBox.TabIndex = 1
        '
        '条码TextBox
        '
        Me.条码TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "条码", True))
        Me.条码TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.条码TextBox.Location = New System.Drawing.Point(4, 65)
        Me.条码TextBox.Name = "条码TextBox"
        Me.条码TextBox.Size = New System.Drawing.Size(219, 21)
        Me.条码TextBox.TabIndex = 3
        '
        '编号TextBox
        '
        Me.编号TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "编号", True))
        Me.编号TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号TextBox.Location = New System.Drawing.Point(4, 107)
        Me.编号TextBox.Name = "编号TextBox"
        Me.编号TextBox.Size = New System.Drawing.Size(219, 21)
        Me.编号TextBox.TabIndex = 5
        '
        '商品TextBox
        '
        Me.商品TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "商品", True))
        Me.商品TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品TextBox.Location = New System.Drawing.Point(4, 149)
        Me.商品TextBox.Name = "商品TextBox"
        Me.商品TextBox.Size = New System.Drawing.Size(219, 21)
        Me.商品TextBox.TabIndex = 7
        '
        '进价TextBox
        '
        Me.进价TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "进价", True))
        Me.进价TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.进价TextBox.Location = New System.Drawing.Point(4, 191)
        Me.进价TextBox.Name = "进价TextBox"
        Me.进价TextBox.Size = New System.Drawing.Size(219, 21)
        Me.进价TextBox.TabIndex = 9
        '
        '售价TextBox
        '
        Me.售价TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "售价", True))
        Me.售价TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.售价TextBox.Location = New System.Drawing.Point(4, 233)
        Me.售价TextBox.Name = "售价TextBox"
        Me.售价TextBox.Size = New System.Drawing.Size(219, 21)
        Me.售价TextBox.TabIndex = 11
        '
        '库存TextBox
        '
        Me.库存TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "库存", True))
        Me.库存TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.库存TextBox.Location = New System.Drawing.Point(4, 275)
        Me.库存TextBox.Name = "库存TextBox"
        Me.库存TextBox.Size = New System.Drawing.Size(219, 21)
        Me.库存TextBox.TabIndex = 13
        '
        'IDTextBox
        '
        Me.IDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProductsBindingSource, "ID", True))
        Me.IDTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.IDTextBox.Location = New System.Drawing.Point(4, 317)
        Me.IDTextBox.Name = "IDTextBox"
        Me.IDTextBox.Size = New System.Drawing.Size(219, 21)
        Me.IDTextBox.TabIndex = 15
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
        Me.leftBorderPanel.Size = New System.Drawing.Size(4, 338)
        '
        'rightBorderPanel
        '
        Me.rightBorderPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightBorderPanel.Location = New System.Drawing.Point(223, 0)
        Me.rightBorderPanel.Name = "rightBorderPanel"
        Me.rightBorderPanel.Size = New System.Drawing.Size(4, 338)
        '
        'ProductsEditViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.IDTextBox)
        Me.Controls.Add(IDLabel)
        Me.Controls.Add(Me.库存TextBox)
        Me.Controls.Add(库存Label)
        Me.Controls.Add(Me.售价TextBox)
        Me.Controls.Add(售价Label)
        Me.Controls.Add(Me.进价TextBox)
        Me.Controls.Add(进价Label)
        Me.Controls.Add(Me.商品TextBox)
        Me.Controls.Add(商品Label)
        Me.Controls.Add(Me.编号TextBox)
        Me.Controls.Add(编号Label)
        Me.Controls.Add(Me.条码TextBox)
        Me.Controls.Add(条码Label)
        Me.Controls.Add(Me.PIDTextBox)
        Me.Controls.Add(PIDLabel)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Controls.Add(Me.leftBorderPanel)
        Me.Controls.Add(Me.rightBorderPanel)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "ProductsEditViewDialog"
        Me.Text = "ProductsEditViewDialog"
        CType(Me.ProductsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProductsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 条码TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 编号TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 商品TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 进价TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 售价TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 库存TextBox As System.Windows.Forms.TextBox
    Friend WithEvents IDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents leftBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents rightBorderPanel As System.Windows.Forms.Panel
#End Region


End Class
