<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderDetails1EditViewDialog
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.OrderDetails1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.编号TextBox = New System.Windows.Forms.TextBox
        Me.商品TextBox = New System.Windows.Forms.TextBox
        Me.数量TextBox = New System.Windows.Forms.TextBox
        Me.价格TextBox = New System.Windows.Forms.TextBox
        Me.topBorderPanel = New System.Windows.Forms.Panel
        Me.leftBorderPanel = New System.Windows.Forms.Panel
        Me.rightBorderPanel = New System.Windows.Forms.Panel
        Dim 编号Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 数量Label As System.Windows.Forms.Label
        Dim 价格Label As System.Windows.Forms.Label
        编号Label = New System.Windows.Forms.Label
        商品Label = New System.Windows.Forms.Label
        数量Label = New System.Windows.Forms.Label
        价格Label = New System.Windows.Forms.Label
        CType(Me.OrderDetails1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '编号Label
        '
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(4, 2)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(232, 21)
        编号Label.Text = "编号:"
        '
        '商品Label
        '
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(4, 44)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(232, 21)
        商品Label.Text = "商品:"
        '
        '数量Label
        '
        数量Label.Dock = System.Windows.Forms.DockStyle.Top
        数量Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        数量Label.Location = New System.Drawing.Point(4, 86)
        数量Label.Name = "数量Label"
        数量Label.Size = New System.Drawing.Size(232, 21)
        数量Label.Text = "数量:"
        '
        '价格Label
        '
        价格Label.Dock = System.Windows.Forms.DockStyle.Top
        价格Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        价格Label.Location = New System.Drawing.Point(4, 128)
        价格Label.Name = "价格Label"
        价格Label.Size = New System.Drawing.Size(232, 21)
        价格Label.Text = "价格:"
        '
        'OrderDetails1BindingSource
        '
        Me.OrderDetails1BindingSource.DataMember = "OrderDetails1"
        Me.OrderDetails1BindingSource.DataSource = GetType(iCart2013.ds_shopDataSet)
        '
        '编号TextBox
        '
        Me.编号TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "编号", True))
        Me.编号TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号TextBox.Location = New System.Drawing.Point(4, 23)
        Me.编号TextBox.Name = "编号TextBox"
        Me.编号TextBox.Size = New System.Drawing.Size(232, 21)
        Me.编号TextBox.TabIndex = 1
        '
        '商品TextBox
        '
        Me.商品TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "商品", True))
        Me.商品TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品TextBox.Location = New System.Drawing.Point(4, 65)
        Me.商品TextBox.Name = "商品TextBox"
        Me.商品TextBox.Size = New System.Drawing.Size(232, 21)
        Me.商品TextBox.TabIndex = 3
        '
        '数量TextBox
        '
        Me.数量TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "数量", True))
        Me.数量TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.数量TextBox.Location = New System.Drawing.Point(4, 107)
        Me.数量TextBox.Name = "数量TextBox"
        Me.数量TextBox.Size = New System.Drawing.Size(232, 21)
        Me.数量TextBox.TabIndex = 5
        '
        '价格TextBox
        '
        Me.价格TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.OrderDetails1BindingSource, "价格", True))
        Me.价格TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.价格TextBox.Location = New System.Drawing.Point(4, 149)
        Me.价格TextBox.Name = "价格TextBox"
        Me.价格TextBox.Size = New System.Drawing.Size(232, 21)
        Me.价格TextBox.TabIndex = 7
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
        'OrderDetails1EditViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.价格TextBox)
        Me.Controls.Add(价格Label)
        Me.Controls.Add(Me.数量TextBox)
        Me.Controls.Add(数量Label)
        Me.Controls.Add(Me.商品TextBox)
        Me.Controls.Add(商品Label)
        Me.Controls.Add(Me.编号TextBox)
        Me.Controls.Add(编号Label)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Controls.Add(Me.leftBorderPanel)
        Me.Controls.Add(Me.rightBorderPanel)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "OrderDetails1EditViewDialog"
        Me.Text = "OrderDetails1EditViewDialog"
        CType(Me.OrderDetails1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OrderDetails1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 编号TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 商品TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 数量TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 价格TextBox As System.Windows.Forms.TextBox
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents leftBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents rightBorderPanel As System.Windows.Forms.Panel
    Private mainMenu1 As System.Windows.Forms.MainMenu
End Class
