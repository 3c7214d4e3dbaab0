<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductAdd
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.库存TextBox = New System.Windows.Forms.TextBox()
        Me.售价TextBox = New System.Windows.Forms.TextBox()
        Me.进价TextBox = New System.Windows.Forms.TextBox()
        Me.商品TextBox = New System.Windows.Forms.TextBox()
        Me.编号TextBox = New System.Windows.Forms.TextBox()
        Me.条码TextBox = New System.Windows.Forms.TextBox()
        Me.topBorderPanel = New System.Windows.Forms.Panel()
        Me.leftBorderPanel = New System.Windows.Forms.Panel()
        Me.rightBorderPanel = New System.Windows.Forms.Panel()
        Dim 库存Label As System.Windows.Forms.Label
        Dim 售价Label As System.Windows.Forms.Label
        Dim 进价Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 编号Label As System.Windows.Forms.Label
        Dim 条码Label As System.Windows.Forms.Label
        库存Label = New System.Windows.Forms.Label()
        售价Label = New System.Windows.Forms.Label()
        进价Label = New System.Windows.Forms.Label()
        商品Label = New System.Windows.Forms.Label()
        编号Label = New System.Windows.Forms.Label()
        条码Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '库存Label
        '
        库存Label.Dock = System.Windows.Forms.DockStyle.Top
        库存Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        库存Label.Location = New System.Drawing.Point(4, 215)
        库存Label.Name = "库存Label"
        库存Label.Size = New System.Drawing.Size(232, 21)
        库存Label.Text = "库存:"
        '
        '售价Label
        '
        售价Label.Dock = System.Windows.Forms.DockStyle.Top
        售价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        售价Label.Location = New System.Drawing.Point(4, 173)
        售价Label.Name = "售价Label"
        售价Label.Size = New System.Drawing.Size(232, 21)
        售价Label.Text = "售价:"
        '
        '进价Label
        '
        进价Label.Dock = System.Windows.Forms.DockStyle.Top
        进价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        进价Label.Location = New System.Drawing.Point(4, 131)
        进价Label.Name = "进价Label"
        进价Label.Size = New System.Drawing.Size(232, 21)
        进价Label.Text = "进价:"
        '
        '商品Label
        '
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(4, 86)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(232, 21)
        商品Label.Text = "商品:"
        '
        '编号Label
        '
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(4, 44)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(232, 21)
        编号Label.Text = "编号:"
        '
        '条码Label
        '
        条码Label.Dock = System.Windows.Forms.DockStyle.Top
        条码Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        条码Label.Location = New System.Drawing.Point(4, 2)
        条码Label.Name = "条码Label"
        条码Label.Size = New System.Drawing.Size(232, 21)
        条码Label.Text = "条码:"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "保存"
        '
        '库存TextBox
        '
        Me.库存TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.库存TextBox.Location = New System.Drawing.Point(4, 236)
        Me.库存TextBox.Name = "库存TextBox"
        Me.库存TextBox.Size = New System.Drawing.Size(232, 21)
        Me.库存TextBox.TabIndex = 33
        '
        '售价TextBox
        '
        Me.售价TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.售价TextBox.Location = New System.Drawing.Point(4, 194)
        Me.售价TextBox.Name = "售价TextBox"
        Me.售价TextBox.Size = New System.Drawing.Size(232, 21)
        Me.售价TextBox.TabIndex = 32
        '
        '进价TextBox
        '
        Me.进价TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.进价TextBox.Location = New System.Drawing.Point(4, 152)
        Me.进价TextBox.Name = "进价TextBox"
        Me.进价TextBox.Size = New System.Drawing.Size(232, 21)
        Me.进价TextBox.TabIndex = 31
        '
        '商品TextBox
        '
        Me.商品TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品TextBox.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.商品TextBox.Location = New System.Drawing.Point(4, 107)
        Me.商品TextBox.Name = "商品TextBox"
        Me.商品TextBox.Size = New System.Drawing.Size(232, 24)
        Me.商品TextBox.TabIndex = 30
        '
        '编号TextBox
        '
        Me.编号TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号TextBox.Location = New System.Drawing.Point(4, 65)
        Me.编号TextBox.Name = "编号TextBox"
        Me.编号TextBox.Size = New System.Drawing.Size(232, 21)
        Me.编号TextBox.TabIndex = 29
        '
        '条码TextBox
        '
        Me.条码TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.条码TextBox.Location = New System.Drawing.Point(4, 23)
        Me.条码TextBox.Name = "条码TextBox"
        Me.条码TextBox.Size = New System.Drawing.Size(232, 21)
        Me.条码TextBox.TabIndex = 28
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
        'ProductAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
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
        Me.Controls.Add(Me.topBorderPanel)
        Me.Controls.Add(Me.leftBorderPanel)
        Me.Controls.Add(Me.rightBorderPanel)
        Me.Menu = Me.mainMenu1
        Me.Name = "ProductAdd"
        Me.Text = "添加商品"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 库存TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 售价TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 进价TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 商品TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 编号TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 条码TextBox As System.Windows.Forms.TextBox
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents leftBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents rightBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
